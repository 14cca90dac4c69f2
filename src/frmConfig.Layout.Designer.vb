Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabTools = New System.Windows.Forms.TabControl()
        Me.tabAudit = New System.Windows.Forms.TabPage()
        Me.lblAudit = New System.Windows.Forms.Label()
        Me.lsbAudit = New System.Windows.Forms.ListBox()
        Me.tabDescriptors = New System.Windows.Forms.TabPage()
        Me.grpPeriods = New System.Windows.Forms.GroupBox()
        Me.txtPeriodWeighting0 = New System.Windows.Forms.TextBox()
        Me.lblPeriodWeight = New System.Windows.Forms.Label()
        Me.txtPeriodShort0 = New System.Windows.Forms.TextBox()
        Me.lblPeriodShortHand = New System.Windows.Forms.Label()
        Me.txtPeriod0 = New System.Windows.Forms.TextBox()
        Me.grpModes = New System.Windows.Forms.GroupBox()
        Me.lblLiveability = New System.Windows.Forms.Label()
        Me.lblOperations = New System.Windows.Forms.Label()
        Me.btnDownloadModeIcons = New System.Windows.Forms.Button()
        Me.picMode0 = New System.Windows.Forms.PictureBox()
        Me.btnMode0 = New System.Windows.Forms.Button()
        Me.chbUseThruLinkRPF0 = New System.Windows.Forms.CheckBox()
        Me.lblUseThruLinkRpf = New System.Windows.Forms.Label()
        Me.cboModeIcon0 = New System.Windows.Forms.ComboBox()
        Me.chbIsPed0 = New System.Windows.Forms.CheckBox()
        Me.lblModeIsPed = New System.Windows.Forms.Label()
        Me.txtModeShort0 = New System.Windows.Forms.TextBox()
        Me.lblModeShort = New System.Windows.Forms.Label()
        Me.lblIcon = New System.Windows.Forms.Label()
        Me.txtMode0 = New System.Windows.Forms.TextBox()
        Me.grpPriorityRoutes = New System.Windows.Forms.GroupBox()
        Me.lblRTDefault = New System.Windows.Forms.Label()
        Me.lblMultiSelect = New System.Windows.Forms.Label()
        Me.lblSingleSelect = New System.Windows.Forms.Label()
        Me.cboRTMode00 = New System.Windows.Forms.ComboBox()
        Me.chbRTShowIcon00 = New System.Windows.Forms.CheckBox()
        Me.lblShowIcon = New System.Windows.Forms.Label()
        Me.lblRTOffset = New System.Windows.Forms.Label()
        Me.cboRTOffset00 = New System.Windows.Forms.ComboBox()
        Me.lblRTLineType = New System.Windows.Forms.Label()
        Me.lblRTMode = New System.Windows.Forms.Label()
        Me.btnRTColor00 = New System.Windows.Forms.Button()
        Me.cboRTLineType00 = New System.Windows.Forms.ComboBox()
        Me.txtRT00 = New System.Windows.Forms.TextBox()
        Me.grpPlaces = New System.Windows.Forms.GroupBox()
        Me.txtPlaceShort0 = New System.Windows.Forms.TextBox()
        Me.lblPlaceShortHand = New System.Windows.Forms.Label()
        Me.txtPlace0 = New System.Windows.Forms.TextBox()
        Me.grpPN = New System.Windows.Forms.GroupBox()
        Me.cboPNMode0 = New System.Windows.Forms.ComboBox()
        Me.lblPNMode = New System.Windows.Forms.Label()
        Me.txtPNShort0 = New System.Windows.Forms.TextBox()
        Me.lblShort = New System.Windows.Forms.Label()
        Me.txtPN0 = New System.Windows.Forms.TextBox()
        Me.tabWeightings = New System.Windows.Forms.TabPage()
        Me.cboDefaultUnsatisfactoryLOS = New System.Windows.Forms.ComboBox()
        Me.lblDefaultUnsatisfactoryLOS = New System.Windows.Forms.Label()
        Me.cboRelLOS5 = New System.Windows.Forms.ComboBox()
        Me.cboRelLOS4 = New System.Windows.Forms.ComboBox()
        Me.cboRelLOS3 = New System.Windows.Forms.ComboBox()
        Me.cboRelLOS2 = New System.Windows.Forms.ComboBox()
        Me.cboRelLOS1 = New System.Windows.Forms.ComboBox()
        Me.lblRelLOS5 = New System.Windows.Forms.Label()
        Me.lblRelLOS4 = New System.Windows.Forms.Label()
        Me.lblRelLOS3 = New System.Windows.Forms.Label()
        Me.lblRelLOS2 = New System.Windows.Forms.Label()
        Me.lblRelLOS1 = New System.Windows.Forms.Label()
        Me.lblRelLOS = New System.Windows.Forms.Label()
        Me.txtMSF5 = New System.Windows.Forms.TextBox()
        Me.lblMODE5 = New System.Windows.Forms.Label()
        Me.txtMSF4 = New System.Windows.Forms.TextBox()
        Me.lblMODE4 = New System.Windows.Forms.Label()
        Me.txtMSF3 = New System.Windows.Forms.TextBox()
        Me.lblMODE3 = New System.Windows.Forms.Label()
        Me.txtMSF2 = New System.Windows.Forms.TextBox()
        Me.lblMODE2 = New System.Windows.Forms.Label()
        Me.txtMSF1 = New System.Windows.Forms.TextBox()
        Me.lblMODE1 = New System.Windows.Forms.Label()
        Me.txtMSF0 = New System.Windows.Forms.TextBox()
        Me.lblMODE0 = New System.Windows.Forms.Label()
        Me.lblMSFactors = New System.Windows.Forms.Label()
        Me.txtRPFWeighting = New System.Windows.Forms.TextBox()
        Me.lblRPFWeighting = New System.Windows.Forms.Label()
        Me.tabPriorities = New System.Windows.Forms.TabPage()
        Me.cboAssessType = New System.Windows.Forms.ComboBox()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.cboLevel = New System.Windows.Forms.ComboBox()
        Me.clbPeriods = New System.Windows.Forms.CheckedListBox()
        Me.clbPlaces = New System.Windows.Forms.CheckedListBox()
        Me.cboPrincipalNetwork = New System.Windows.Forms.ComboBox()
        Me.cboPriorityRoute = New System.Windows.Forms.ComboBox()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.btnDeleteRow = New System.Windows.Forms.Button()
        Me.btnInsertRow = New System.Windows.Forms.Button()
        Me.btnAddRow = New System.Windows.Forms.Button()
        Me.dgvPriorities = New System.Windows.Forms.DataGridView()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Priority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriorityRoute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrincipalNetwork = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Places = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Periods = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabREF = New System.Windows.Forms.TabPage()
        Me.lblREFPeriod = New System.Windows.Forms.Label()
        Me.cboREFPeriod = New System.Windows.Forms.ComboBox()
        Me.txtBaseOccupancy = New System.Windows.Forms.TextBox()
        Me.lblBaseOccupancy = New System.Windows.Forms.Label()
        Me.txtBaseCost = New System.Windows.Forms.TextBox()
        Me.lblBaseCost = New System.Windows.Forms.Label()
        Me.txtOccupancy5 = New System.Windows.Forms.TextBox()
        Me.txtOccupancy4 = New System.Windows.Forms.TextBox()
        Me.txtOccupancy3 = New System.Windows.Forms.TextBox()
        Me.txtOccupancy2 = New System.Windows.Forms.TextBox()
        Me.txtOccupancy1 = New System.Windows.Forms.TextBox()
        Me.lblOccupancy = New System.Windows.Forms.Label()
        Me.txtOccupancy0 = New System.Windows.Forms.TextBox()
        Me.txtCost5 = New System.Windows.Forms.TextBox()
        Me.lblREFMode5 = New System.Windows.Forms.Label()
        Me.txtCost4 = New System.Windows.Forms.TextBox()
        Me.lblREFMode4 = New System.Windows.Forms.Label()
        Me.txtCost3 = New System.Windows.Forms.TextBox()
        Me.lblREFMode3 = New System.Windows.Forms.Label()
        Me.txtCost2 = New System.Windows.Forms.TextBox()
        Me.lblREFMode2 = New System.Windows.Forms.Label()
        Me.txtCost1 = New System.Windows.Forms.TextBox()
        Me.lblREFMode1 = New System.Windows.Forms.Label()
        Me.txtCost0 = New System.Windows.Forms.TextBox()
        Me.lblREFMode0 = New System.Windows.Forms.Label()
        Me.lblUnitCost = New System.Windows.Forms.Label()
        Me.txtBaseVolume = New System.Windows.Forms.TextBox()
        Me.lblBaseVolume = New System.Windows.Forms.Label()
        Me.tabThruPut = New System.Windows.Forms.TabPage()
        Me.lblThruPutList3 = New System.Windows.Forms.Label()
        Me.lblThruPutList2 = New System.Windows.Forms.Label()
        Me.lblThruPutList1 = New System.Windows.Forms.Label()
        Me.txtThruPutInterval5 = New System.Windows.Forms.TextBox()
        Me.txtThruPutInterval4 = New System.Windows.Forms.TextBox()
        Me.txtThruPutInterval3 = New System.Windows.Forms.TextBox()
        Me.txtThruPutInterval2 = New System.Windows.Forms.TextBox()
        Me.txtThruPutInterval1 = New System.Windows.Forms.TextBox()
        Me.txtThruPutInterval0 = New System.Windows.Forms.TextBox()
        Me.lblThruPutInterval = New System.Windows.Forms.Label()
        Me.txtThruPutMax5 = New System.Windows.Forms.TextBox()
        Me.txtThruPutMax4 = New System.Windows.Forms.TextBox()
        Me.txtThruPutMax3 = New System.Windows.Forms.TextBox()
        Me.txtThruPutMax2 = New System.Windows.Forms.TextBox()
        Me.txtThruPutMax1 = New System.Windows.Forms.TextBox()
        Me.txtThruPutMax0 = New System.Windows.Forms.TextBox()
        Me.lblThruPutMax = New System.Windows.Forms.Label()
        Me.txtThruPutUnits5 = New System.Windows.Forms.TextBox()
        Me.txtThruPutUnits4 = New System.Windows.Forms.TextBox()
        Me.txtThruPutUnits3 = New System.Windows.Forms.TextBox()
        Me.txtThruPutUnits2 = New System.Windows.Forms.TextBox()
        Me.txtThruPutUnits1 = New System.Windows.Forms.TextBox()
        Me.txtThruPutUnits0 = New System.Windows.Forms.TextBox()
        Me.lblThruPutMode5 = New System.Windows.Forms.Label()
        Me.lblThruPutMode4 = New System.Windows.Forms.Label()
        Me.lblThruPutMode3 = New System.Windows.Forms.Label()
        Me.lblThruPutMode2 = New System.Windows.Forms.Label()
        Me.lblThruPutMode1 = New System.Windows.Forms.Label()
        Me.lblThruPutMode0 = New System.Windows.Forms.Label()
        Me.lblThruPutUnits = New System.Windows.Forms.Label()
        Me.tabChangeValues = New System.Windows.Forms.TabPage()
        Me.dgvLevel2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLevel1 = New System.Windows.Forms.DataGridView()
        Me.Change = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HighConfidence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModerateConfidence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowConfidence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtConfidenceLevel12 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel12 = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel11 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel11 = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel10 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel10 = New System.Windows.Forms.Label()
        Me.lblConfidenceLevel1 = New System.Windows.Forms.Label()
        Me.txtChangeValue28 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue28 = New System.Windows.Forms.Label()
        Me.txtChangeValue27 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue27 = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel22 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel22 = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel21 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel21 = New System.Windows.Forms.Label()
        Me.txtConfidenceLevel20 = New System.Windows.Forms.TextBox()
        Me.lblConfidenceLevel20 = New System.Windows.Forms.Label()
        Me.lblConfidenceLevel2 = New System.Windows.Forms.Label()
        Me.txtChangeValue26 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue26 = New System.Windows.Forms.Label()
        Me.txtChangeValue25 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue25 = New System.Windows.Forms.Label()
        Me.txtChangeValue24 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue24 = New System.Windows.Forms.Label()
        Me.txtChangeValue23 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue23 = New System.Windows.Forms.Label()
        Me.txtChangeValue22 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue22 = New System.Windows.Forms.Label()
        Me.txtChangeValue21 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue21 = New System.Windows.Forms.Label()
        Me.txtChangeValue20 = New System.Windows.Forms.TextBox()
        Me.lblChangeValue20 = New System.Windows.Forms.Label()
        Me.lblLevel2 = New System.Windows.Forms.Label()
        Me.txtChangeLevel12 = New System.Windows.Forms.TextBox()
        Me.lblChangeLevel12 = New System.Windows.Forms.Label()
        Me.txtChangeLevel11 = New System.Windows.Forms.TextBox()
        Me.lblChangeLevel11 = New System.Windows.Forms.Label()
        Me.txtChangeLevel10 = New System.Windows.Forms.TextBox()
        Me.lblChangeLevel10 = New System.Windows.Forms.Label()
        Me.lblLevel1 = New System.Windows.Forms.Label()
        Me.tabNetworkImport = New System.Windows.Forms.TabPage()
        Me.grpImportData = New System.Windows.Forms.GroupBox()
        Me.dgvImportData = New System.Windows.Forms.DataGridView()
        Me.grpPlaceImport = New System.Windows.Forms.GroupBox()
        Me.txtImportPlaceMatchText0 = New System.Windows.Forms.TextBox()
        Me.lblImportPlace0 = New System.Windows.Forms.Label()
        Me.lblPlaceMatchText = New System.Windows.Forms.Label()
        Me.txtImportPlaceFieldName0 = New System.Windows.Forms.TextBox()
        Me.lblPlaceFieldName = New System.Windows.Forms.Label()
        Me.grpRTImport = New System.Windows.Forms.GroupBox()
        Me.txtImportRTMatchText01 = New System.Windows.Forms.TextBox()
        Me.lblImportRT01 = New System.Windows.Forms.Label()
        Me.lblRTMatchText = New System.Windows.Forms.Label()
        Me.txtImportRTFieldName01 = New System.Windows.Forms.TextBox()
        Me.lblRTFieldName = New System.Windows.Forms.Label()
        Me.grpPNImport = New System.Windows.Forms.GroupBox()
        Me.txtImportPNMatchText0 = New System.Windows.Forms.TextBox()
        Me.lblImportPN0 = New System.Windows.Forms.Label()
        Me.lblMatchText = New System.Windows.Forms.Label()
        Me.txtImportPNFieldName0 = New System.Windows.Forms.TextBox()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.grpImportLink = New System.Windows.Forms.GroupBox()
        Me.lblNoAssess = New System.Windows.Forms.Label()
        Me.txtNoAssess = New System.Windows.Forms.TextBox()
        Me.grpImportOptions = New System.Windows.Forms.GroupBox()
        Me.cboImportDefaultPedPriorityPlace = New System.Windows.Forms.ComboBox()
        Me.lblDefaultPedPriorityPlace = New System.Windows.Forms.Label()
        Me.txtCSVPath = New System.Windows.Forms.TextBox()
        Me.lblCSVPath = New System.Windows.Forms.Label()
        Me.chbImportFlipYCoord = New System.Windows.Forms.CheckBox()
        Me.txtImportMinDistBtnInter = New System.Windows.Forms.TextBox()
        Me.lblMinDistBtnInter = New System.Windows.Forms.Label()
        Me.lblFieldLength = New System.Windows.Forms.Label()
        Me.txtRegion2FieldLength = New System.Windows.Forms.TextBox()
        Me.txtRegion1FieldLength = New System.Windows.Forms.TextBox()
        Me.lblFieldName2 = New System.Windows.Forms.Label()
        Me.lblRoadName = New System.Windows.Forms.Label()
        Me.txtRoadName = New System.Windows.Forms.TextBox()
        Me.lblYCoordEnd = New System.Windows.Forms.Label()
        Me.txtYCoordEnd = New System.Windows.Forms.TextBox()
        Me.lblXCoordEnd = New System.Windows.Forms.Label()
        Me.txtXCoordEnd = New System.Windows.Forms.TextBox()
        Me.txtRegion2Desc = New System.Windows.Forms.TextBox()
        Me.lblRegion2 = New System.Windows.Forms.Label()
        Me.txtRegion2 = New System.Windows.Forms.TextBox()
        Me.txtRegion1Desc = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblRegion1 = New System.Windows.Forms.Label()
        Me.txtRegion1 = New System.Windows.Forms.TextBox()
        Me.lblLinkIDOpp = New System.Windows.Forms.Label()
        Me.txtLinkIDOpp = New System.Windows.Forms.TextBox()
        Me.lblLinkID = New System.Windows.Forms.Label()
        Me.txtLinkID = New System.Windows.Forms.TextBox()
        Me.lblYCoordStart = New System.Windows.Forms.Label()
        Me.txtYCoordStart = New System.Windows.Forms.TextBox()
        Me.lblXCoordStart = New System.Windows.Forms.Label()
        Me.txtXCoordStart = New System.Windows.Forms.TextBox()
        Me.lblFieldName1 = New System.Windows.Forms.Label()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cmsNetworkMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopyImageToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUpdateCurrent = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tabExport = New System.Windows.Forms.TabPage()
        Me.lsbExport = New System.Windows.Forms.ListBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.tabTools.SuspendLayout()
        Me.tabAudit.SuspendLayout()
        Me.tabDescriptors.SuspendLayout()
        Me.grpPeriods.SuspendLayout()
        Me.grpModes.SuspendLayout()
        CType(Me.picMode0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPriorityRoutes.SuspendLayout()
        Me.grpPlaces.SuspendLayout()
        Me.grpPN.SuspendLayout()
        Me.tabWeightings.SuspendLayout()
        Me.tabPriorities.SuspendLayout()
        CType(Me.dgvPriorities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabREF.SuspendLayout()
        Me.tabThruPut.SuspendLayout()
        Me.tabChangeValues.SuspendLayout()
        CType(Me.dgvLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNetworkImport.SuspendLayout()
        Me.grpImportData.SuspendLayout()
        CType(Me.dgvImportData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPlaceImport.SuspendLayout()
        Me.grpRTImport.SuspendLayout()
        Me.grpPNImport.SuspendLayout()
        Me.grpImportLink.SuspendLayout()
        Me.grpImportOptions.SuspendLayout()
        Me.cmsNetworkMenu.SuspendLayout()
        Me.tabExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTools
        '
        Me.tabTools.Controls.Add(Me.tabAudit)
        Me.tabTools.Controls.Add(Me.tabDescriptors)
        Me.tabTools.Controls.Add(Me.tabWeightings)
        Me.tabTools.Controls.Add(Me.tabPriorities)
        Me.tabTools.Controls.Add(Me.tabREF)
        Me.tabTools.Controls.Add(Me.tabThruPut)
        Me.tabTools.Controls.Add(Me.tabChangeValues)
        Me.tabTools.Controls.Add(Me.tabNetworkImport)
        Me.tabTools.Controls.Add(Me.tabExport)
        Me.tabTools.Location = New System.Drawing.Point(2, 4)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.SelectedIndex = 0
        Me.tabTools.Size = New System.Drawing.Size(980, 688)
        Me.tabTools.TabIndex = 0
        '
        'tabAudit
        '
        Me.tabAudit.BackColor = System.Drawing.SystemColors.Control
        Me.tabAudit.Controls.Add(Me.lblAudit)
        Me.tabAudit.Controls.Add(Me.lsbAudit)
        Me.tabAudit.Location = New System.Drawing.Point(4, 22)
        Me.tabAudit.Name = "tabAudit"
        Me.tabAudit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAudit.Size = New System.Drawing.Size(972, 662)
        Me.tabAudit.TabIndex = 6
        Me.tabAudit.Text = "Audit"
        '
        'lblAudit
        '
        Me.lblAudit.AutoSize = True
        Me.lblAudit.Location = New System.Drawing.Point(3, 10)
        Me.lblAudit.Name = "lblAudit"
        Me.lblAudit.Size = New System.Drawing.Size(408, 13)
        Me.lblAudit.TabIndex = 1
        Me.lblAudit.Text = "Audit of changes to loaded file's configuration compared to default file (CALNETIXConfi" & _
            "g.txt)"
        '
        'lsbAudit
        '
        Me.lsbAudit.FormattingEnabled = True
        Me.lsbAudit.Location = New System.Drawing.Point(0, 26)
        Me.lsbAudit.Name = "lsbAudit"
        Me.lsbAudit.Size = New System.Drawing.Size(413, 628)
        Me.lsbAudit.TabIndex = 0
        '
        'tabDescriptors
        '
        Me.tabDescriptors.BackColor = System.Drawing.SystemColors.Control
        Me.tabDescriptors.Controls.Add(Me.grpPeriods)
        Me.tabDescriptors.Controls.Add(Me.grpModes)
        Me.tabDescriptors.Controls.Add(Me.grpPriorityRoutes)
        Me.tabDescriptors.Controls.Add(Me.grpPlaces)
        Me.tabDescriptors.Controls.Add(Me.grpPN)
        Me.tabDescriptors.Location = New System.Drawing.Point(4, 22)
        Me.tabDescriptors.Name = "tabDescriptors"
        Me.tabDescriptors.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDescriptors.Size = New System.Drawing.Size(972, 662)
        Me.tabDescriptors.TabIndex = 0
        Me.tabDescriptors.Text = "Descriptors"
        '
        'grpPeriods
        '
        Me.grpPeriods.Controls.Add(Me.txtPeriodWeighting0)
        Me.grpPeriods.Controls.Add(Me.lblPeriodWeight)
        Me.grpPeriods.Controls.Add(Me.txtPeriodShort0)
        Me.grpPeriods.Controls.Add(Me.lblPeriodShortHand)
        Me.grpPeriods.Controls.Add(Me.txtPeriod0)
        Me.grpPeriods.Location = New System.Drawing.Point(731, 6)
        Me.grpPeriods.Name = "grpPeriods"
        Me.grpPeriods.Size = New System.Drawing.Size(235, 253)
        Me.grpPeriods.TabIndex = 5
        Me.grpPeriods.TabStop = False
        Me.grpPeriods.Text = "Periods"
        '
        'txtPeriodWeighting0
        '
        Me.txtPeriodWeighting0.Location = New System.Drawing.Point(178, 32)
        Me.txtPeriodWeighting0.Name = "txtPeriodWeighting0"
        Me.txtPeriodWeighting0.Size = New System.Drawing.Size(44, 20)
        Me.txtPeriodWeighting0.TabIndex = 42
        '
        'lblPeriodWeight
        '
        Me.lblPeriodWeight.AutoSize = True
        Me.lblPeriodWeight.Location = New System.Drawing.Point(181, 15)
        Me.lblPeriodWeight.Name = "lblPeriodWeight"
        Me.lblPeriodWeight.Size = New System.Drawing.Size(41, 13)
        Me.lblPeriodWeight.TabIndex = 41
        Me.lblPeriodWeight.Text = "Weight"
        '
        'txtPeriodShort0
        '
        Me.txtPeriodShort0.Location = New System.Drawing.Point(118, 32)
        Me.txtPeriodShort0.Name = "txtPeriodShort0"
        Me.txtPeriodShort0.Size = New System.Drawing.Size(54, 20)
        Me.txtPeriodShort0.TabIndex = 40
        '
        'lblPeriodShortHand
        '
        Me.lblPeriodShortHand.AutoSize = True
        Me.lblPeriodShortHand.Location = New System.Drawing.Point(115, 15)
        Me.lblPeriodShortHand.Name = "lblPeriodShortHand"
        Me.lblPeriodShortHand.Size = New System.Drawing.Size(56, 13)
        Me.lblPeriodShortHand.TabIndex = 39
        Me.lblPeriodShortHand.Text = "Shorthand"
        '
        'txtPeriod0
        '
        Me.txtPeriod0.Location = New System.Drawing.Point(6, 32)
        Me.txtPeriod0.Name = "txtPeriod0"
        Me.txtPeriod0.Size = New System.Drawing.Size(106, 20)
        Me.txtPeriod0.TabIndex = 0
        '
        'grpModes
        '
        Me.grpModes.Controls.Add(Me.lblLiveability)
        Me.grpModes.Controls.Add(Me.lblOperations)
        Me.grpModes.Controls.Add(Me.btnDownloadModeIcons)
        Me.grpModes.Controls.Add(Me.picMode0)
        Me.grpModes.Controls.Add(Me.btnMode0)
        Me.grpModes.Controls.Add(Me.chbUseThruLinkRPF0)
        Me.grpModes.Controls.Add(Me.lblUseThruLinkRpf)
        Me.grpModes.Controls.Add(Me.cboModeIcon0)
        Me.grpModes.Controls.Add(Me.chbIsPed0)
        Me.grpModes.Controls.Add(Me.lblModeIsPed)
        Me.grpModes.Controls.Add(Me.txtModeShort0)
        Me.grpModes.Controls.Add(Me.lblModeShort)
        Me.grpModes.Controls.Add(Me.lblIcon)
        Me.grpModes.Controls.Add(Me.txtMode0)
        Me.grpModes.Location = New System.Drawing.Point(558, 265)
        Me.grpModes.Name = "grpModes"
        Me.grpModes.Size = New System.Drawing.Size(411, 391)
        Me.grpModes.TabIndex = 4
        Me.grpModes.TabStop = False
        Me.grpModes.Text = "Modes"
        '
        'lblLiveability
        '
        Me.lblLiveability.AutoSize = True
        Me.lblLiveability.Location = New System.Drawing.Point(6, 55)
        Me.lblLiveability.Name = "lblLiveability"
        Me.lblLiveability.Size = New System.Drawing.Size(53, 13)
        Me.lblLiveability.TabIndex = 67
        Me.lblLiveability.Text = "Liveability"
        '
        'lblOperations
        '
        Me.lblOperations.AutoSize = True
        Me.lblOperations.Location = New System.Drawing.Point(6, 15)
        Me.lblOperations.Name = "lblOperations"
        Me.lblOperations.Size = New System.Drawing.Size(58, 13)
        Me.lblOperations.TabIndex = 66
        Me.lblOperations.Text = "Operations"
        '
        'btnDownloadModeIcons
        '
        Me.btnDownloadModeIcons.Location = New System.Drawing.Point(283, 360)
        Me.btnDownloadModeIcons.Name = "btnDownloadModeIcons"
        Me.btnDownloadModeIcons.Size = New System.Drawing.Size(125, 25)
        Me.btnDownloadModeIcons.TabIndex = 65
        Me.btnDownloadModeIcons.Text = "Download Mode Icons"
        Me.btnDownloadModeIcons.UseVisualStyleBackColor = True
        '
        'picMode0
        '
        Me.picMode0.Image = CType(resources.GetObject("picMode0.Image"), System.Drawing.Image)
        Me.picMode0.Location = New System.Drawing.Point(375, 32)
        Me.picMode0.Name = "picMode0"
        Me.picMode0.Size = New System.Drawing.Size(20, 19)
        Me.picMode0.TabIndex = 64
        Me.picMode0.TabStop = False
        '
        'btnMode0
        '
        Me.btnMode0.BackColor = System.Drawing.Color.Transparent
        Me.btnMode0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode0.Location = New System.Drawing.Point(268, 31)
        Me.btnMode0.Name = "btnMode0"
        Me.btnMode0.Size = New System.Drawing.Size(46, 22)
        Me.btnMode0.TabIndex = 13
        Me.btnMode0.Text = "Colour"
        Me.btnMode0.UseVisualStyleBackColor = False
        '
        'chbUseThruLinkRPF0
        '
        Me.chbUseThruLinkRPF0.AutoSize = True
        Me.chbUseThruLinkRPF0.Location = New System.Drawing.Point(236, 34)
        Me.chbUseThruLinkRPF0.Name = "chbUseThruLinkRPF0"
        Me.chbUseThruLinkRPF0.Size = New System.Drawing.Size(15, 14)
        Me.chbUseThruLinkRPF0.TabIndex = 63
        Me.chbUseThruLinkRPF0.UseVisualStyleBackColor = True
        '
        'lblUseThruLinkRpf
        '
        Me.lblUseThruLinkRpf.BackColor = System.Drawing.SystemColors.Control
        Me.lblUseThruLinkRpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseThruLinkRpf.Location = New System.Drawing.Point(222, 9)
        Me.lblUseThruLinkRpf.Name = "lblUseThruLinkRpf"
        Me.lblUseThruLinkRpf.Size = New System.Drawing.Size(50, 31)
        Me.lblUseThruLinkRpf.TabIndex = 62
        Me.lblUseThruLinkRpf.Text = "UseThru Link RPF"
        Me.lblUseThruLinkRpf.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboModeIcon0
        '
        Me.cboModeIcon0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModeIcon0.FormattingEnabled = True
        Me.cboModeIcon0.Location = New System.Drawing.Point(320, 31)
        Me.cboModeIcon0.Name = "cboModeIcon0"
        Me.cboModeIcon0.Size = New System.Drawing.Size(49, 21)
        Me.cboModeIcon0.TabIndex = 55
        '
        'chbIsPed0
        '
        Me.chbIsPed0.AutoSize = True
        Me.chbIsPed0.Location = New System.Drawing.Point(201, 34)
        Me.chbIsPed0.Name = "chbIsPed0"
        Me.chbIsPed0.Size = New System.Drawing.Size(15, 14)
        Me.chbIsPed0.TabIndex = 48
        Me.chbIsPed0.UseVisualStyleBackColor = True
        '
        'lblModeIsPed
        '
        Me.lblModeIsPed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeIsPed.Location = New System.Drawing.Point(192, 9)
        Me.lblModeIsPed.Name = "lblModeIsPed"
        Me.lblModeIsPed.Size = New System.Drawing.Size(35, 29)
        Me.lblModeIsPed.TabIndex = 47
        Me.lblModeIsPed.Text = "Is Ped?"
        Me.lblModeIsPed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtModeShort0
        '
        Me.txtModeShort0.Location = New System.Drawing.Point(118, 32)
        Me.txtModeShort0.Name = "txtModeShort0"
        Me.txtModeShort0.Size = New System.Drawing.Size(73, 20)
        Me.txtModeShort0.TabIndex = 40
        '
        'lblModeShort
        '
        Me.lblModeShort.AutoSize = True
        Me.lblModeShort.Location = New System.Drawing.Point(125, 15)
        Me.lblModeShort.Name = "lblModeShort"
        Me.lblModeShort.Size = New System.Drawing.Size(56, 13)
        Me.lblModeShort.TabIndex = 39
        Me.lblModeShort.Text = "Shorthand"
        '
        'lblIcon
        '
        Me.lblIcon.AutoSize = True
        Me.lblIcon.Location = New System.Drawing.Point(317, 15)
        Me.lblIcon.Name = "lblIcon"
        Me.lblIcon.Size = New System.Drawing.Size(28, 13)
        Me.lblIcon.TabIndex = 38
        Me.lblIcon.Text = "Icon"
        '
        'txtMode0
        '
        Me.txtMode0.Location = New System.Drawing.Point(6, 32)
        Me.txtMode0.Name = "txtMode0"
        Me.txtMode0.Size = New System.Drawing.Size(106, 20)
        Me.txtMode0.TabIndex = 0
        '
        'grpPriorityRoutes
        '
        Me.grpPriorityRoutes.Controls.Add(Me.lblRTDefault)
        Me.grpPriorityRoutes.Controls.Add(Me.lblMultiSelect)
        Me.grpPriorityRoutes.Controls.Add(Me.lblSingleSelect)
        Me.grpPriorityRoutes.Controls.Add(Me.cboRTMode00)
        Me.grpPriorityRoutes.Controls.Add(Me.chbRTShowIcon00)
        Me.grpPriorityRoutes.Controls.Add(Me.lblShowIcon)
        Me.grpPriorityRoutes.Controls.Add(Me.lblRTOffset)
        Me.grpPriorityRoutes.Controls.Add(Me.cboRTOffset00)
        Me.grpPriorityRoutes.Controls.Add(Me.lblRTLineType)
        Me.grpPriorityRoutes.Controls.Add(Me.lblRTMode)
        Me.grpPriorityRoutes.Controls.Add(Me.btnRTColor00)
        Me.grpPriorityRoutes.Controls.Add(Me.cboRTLineType00)
        Me.grpPriorityRoutes.Controls.Add(Me.txtRT00)
        Me.grpPriorityRoutes.Location = New System.Drawing.Point(3, 265)
        Me.grpPriorityRoutes.Name = "grpPriorityRoutes"
        Me.grpPriorityRoutes.Size = New System.Drawing.Size(549, 391)
        Me.grpPriorityRoutes.TabIndex = 3
        Me.grpPriorityRoutes.TabStop = False
        Me.grpPriorityRoutes.Text = "Priority Routes"
        '
        'lblRTDefault
        '
        Me.lblRTDefault.AutoSize = True
        Me.lblRTDefault.Location = New System.Drawing.Point(198, 55)
        Me.lblRTDefault.Name = "lblRTDefault"
        Me.lblRTDefault.Size = New System.Drawing.Size(157, 13)
        Me.lblRTDefault.TabIndex = 59
        Me.lblRTDefault.Text = "(Default No Priority Route Type)"
        '
        'lblMultiSelect
        '
        Me.lblMultiSelect.AutoSize = True
        Me.lblMultiSelect.Location = New System.Drawing.Point(6, 55)
        Me.lblMultiSelect.Name = "lblMultiSelect"
        Me.lblMultiSelect.Size = New System.Drawing.Size(62, 13)
        Me.lblMultiSelect.TabIndex = 58
        Me.lblMultiSelect.Text = "Multi Select"
        '
        'lblSingleSelect
        '
        Me.lblSingleSelect.AutoSize = True
        Me.lblSingleSelect.Location = New System.Drawing.Point(6, 15)
        Me.lblSingleSelect.Name = "lblSingleSelect"
        Me.lblSingleSelect.Size = New System.Drawing.Size(69, 13)
        Me.lblSingleSelect.TabIndex = 57
        Me.lblSingleSelect.Text = "Single Select"
        '
        'cboRTMode00
        '
        Me.cboRTMode00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRTMode00.FormattingEnabled = True
        Me.cboRTMode00.Items.AddRange(New Object() {"None", "Dashed", "Solid"})
        Me.cboRTMode00.Location = New System.Drawing.Point(397, 31)
        Me.cboRTMode00.Name = "cboRTMode00"
        Me.cboRTMode00.Size = New System.Drawing.Size(105, 21)
        Me.cboRTMode00.TabIndex = 14
        '
        'chbRTShowIcon00
        '
        Me.chbRTShowIcon00.AutoSize = True
        Me.chbRTShowIcon00.Location = New System.Drawing.Point(518, 35)
        Me.chbRTShowIcon00.Name = "chbRTShowIcon00"
        Me.chbRTShowIcon00.Size = New System.Drawing.Size(15, 14)
        Me.chbRTShowIcon00.TabIndex = 56
        Me.chbRTShowIcon00.UseVisualStyleBackColor = True
        '
        'lblShowIcon
        '
        Me.lblShowIcon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShowIcon.Location = New System.Drawing.Point(501, 9)
        Me.lblShowIcon.Name = "lblShowIcon"
        Me.lblShowIcon.Size = New System.Drawing.Size(42, 31)
        Me.lblShowIcon.TabIndex = 54
        Me.lblShowIcon.Text = "Show Icon"
        Me.lblShowIcon.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRTOffset
        '
        Me.lblRTOffset.AutoSize = True
        Me.lblRTOffset.Location = New System.Drawing.Point(329, 15)
        Me.lblRTOffset.Name = "lblRTOffset"
        Me.lblRTOffset.Size = New System.Drawing.Size(63, 13)
        Me.lblRTOffset.TabIndex = 41
        Me.lblRTOffset.Text = "Draw Offset"
        '
        'cboRTOffset00
        '
        Me.cboRTOffset00.AutoCompleteCustomSource.AddRange(New String() {"Centre", "Left", "Right"})
        Me.cboRTOffset00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRTOffset00.FormattingEnabled = True
        Me.cboRTOffset00.Items.AddRange(New Object() {"Centre", "Left", "Right"})
        Me.cboRTOffset00.Location = New System.Drawing.Point(320, 31)
        Me.cboRTOffset00.Name = "cboRTOffset00"
        Me.cboRTOffset00.Size = New System.Drawing.Size(72, 21)
        Me.cboRTOffset00.TabIndex = 40
        '
        'lblRTLineType
        '
        Me.lblRTLineType.AutoSize = True
        Me.lblRTLineType.Location = New System.Drawing.Point(255, 15)
        Me.lblRTLineType.Name = "lblRTLineType"
        Me.lblRTLineType.Size = New System.Drawing.Size(54, 13)
        Me.lblRTLineType.TabIndex = 39
        Me.lblRTLineType.Text = "Line Type"
        '
        'lblRTMode
        '
        Me.lblRTMode.AutoSize = True
        Me.lblRTMode.Location = New System.Drawing.Point(419, 15)
        Me.lblRTMode.Name = "lblRTMode"
        Me.lblRTMode.Size = New System.Drawing.Size(34, 13)
        Me.lblRTMode.TabIndex = 38
        Me.lblRTMode.Text = "Mode"
        '
        'btnRTColor00
        '
        Me.btnRTColor00.BackColor = System.Drawing.Color.Transparent
        Me.btnRTColor00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRTColor00.Location = New System.Drawing.Point(198, 32)
        Me.btnRTColor00.Name = "btnRTColor00"
        Me.btnRTColor00.Size = New System.Drawing.Size(46, 22)
        Me.btnRTColor00.TabIndex = 13
        Me.btnRTColor00.Text = "Colour"
        Me.btnRTColor00.UseVisualStyleBackColor = False
        '
        'cboRTLineType00
        '
        Me.cboRTLineType00.AutoCompleteCustomSource.AddRange(New String() {"Solid", "Dash", "Dot"})
        Me.cboRTLineType00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRTLineType00.FormattingEnabled = True
        Me.cboRTLineType00.Items.AddRange(New Object() {"Solid", "Dash", "Dot"})
        Me.cboRTLineType00.Location = New System.Drawing.Point(249, 31)
        Me.cboRTLineType00.Name = "cboRTLineType00"
        Me.cboRTLineType00.Size = New System.Drawing.Size(65, 21)
        Me.cboRTLineType00.TabIndex = 12
        '
        'txtRT00
        '
        Me.txtRT00.Location = New System.Drawing.Point(6, 32)
        Me.txtRT00.Name = "txtRT00"
        Me.txtRT00.Size = New System.Drawing.Size(186, 20)
        Me.txtRT00.TabIndex = 0
        '
        'grpPlaces
        '
        Me.grpPlaces.Controls.Add(Me.txtPlaceShort0)
        Me.grpPlaces.Controls.Add(Me.lblPlaceShortHand)
        Me.grpPlaces.Controls.Add(Me.txtPlace0)
        Me.grpPlaces.Location = New System.Drawing.Point(426, 6)
        Me.grpPlaces.Name = "grpPlaces"
        Me.grpPlaces.Size = New System.Drawing.Size(299, 253)
        Me.grpPlaces.TabIndex = 2
        Me.grpPlaces.TabStop = False
        Me.grpPlaces.Text = "Places"
        '
        'txtPlaceShort0
        '
        Me.txtPlaceShort0.Location = New System.Drawing.Point(238, 32)
        Me.txtPlaceShort0.Name = "txtPlaceShort0"
        Me.txtPlaceShort0.Size = New System.Drawing.Size(53, 20)
        Me.txtPlaceShort0.TabIndex = 6
        '
        'lblPlaceShortHand
        '
        Me.lblPlaceShortHand.AutoSize = True
        Me.lblPlaceShortHand.Location = New System.Drawing.Point(235, 16)
        Me.lblPlaceShortHand.Name = "lblPlaceShortHand"
        Me.lblPlaceShortHand.Size = New System.Drawing.Size(56, 13)
        Me.lblPlaceShortHand.TabIndex = 1
        Me.lblPlaceShortHand.Text = "Shorthand"
        '
        'txtPlace0
        '
        Me.txtPlace0.Location = New System.Drawing.Point(6, 32)
        Me.txtPlace0.Name = "txtPlace0"
        Me.txtPlace0.Size = New System.Drawing.Size(226, 20)
        Me.txtPlace0.TabIndex = 0
        '
        'grpPN
        '
        Me.grpPN.Controls.Add(Me.cboPNMode0)
        Me.grpPN.Controls.Add(Me.lblPNMode)
        Me.grpPN.Controls.Add(Me.txtPNShort0)
        Me.grpPN.Controls.Add(Me.lblShort)
        Me.grpPN.Controls.Add(Me.txtPN0)
        Me.grpPN.Location = New System.Drawing.Point(3, 6)
        Me.grpPN.Name = "grpPN"
        Me.grpPN.Size = New System.Drawing.Size(417, 253)
        Me.grpPN.TabIndex = 1
        Me.grpPN.TabStop = False
        Me.grpPN.Text = "Principal Networks"
        '
        'cboPNMode0
        '
        Me.cboPNMode0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPNMode0.FormattingEnabled = True
        Me.cboPNMode0.Items.AddRange(New Object() {"None", "Dashed", "Solid"})
        Me.cboPNMode0.Location = New System.Drawing.Point(308, 31)
        Me.cboPNMode0.Name = "cboPNMode0"
        Me.cboPNMode0.Size = New System.Drawing.Size(105, 21)
        Me.cboPNMode0.TabIndex = 40
        '
        'lblPNMode
        '
        Me.lblPNMode.AutoSize = True
        Me.lblPNMode.Location = New System.Drawing.Point(343, 16)
        Me.lblPNMode.Name = "lblPNMode"
        Me.lblPNMode.Size = New System.Drawing.Size(34, 13)
        Me.lblPNMode.TabIndex = 39
        Me.lblPNMode.Text = "Mode"
        '
        'txtPNShort0
        '
        Me.txtPNShort0.Location = New System.Drawing.Point(249, 32)
        Me.txtPNShort0.Name = "txtPNShort0"
        Me.txtPNShort0.Size = New System.Drawing.Size(53, 20)
        Me.txtPNShort0.TabIndex = 6
        '
        'lblShort
        '
        Me.lblShort.AutoSize = True
        Me.lblShort.Location = New System.Drawing.Point(246, 16)
        Me.lblShort.Name = "lblShort"
        Me.lblShort.Size = New System.Drawing.Size(56, 13)
        Me.lblShort.TabIndex = 1
        Me.lblShort.Text = "Shorthand"
        '
        'txtPN0
        '
        Me.txtPN0.Location = New System.Drawing.Point(6, 32)
        Me.txtPN0.Name = "txtPN0"
        Me.txtPN0.Size = New System.Drawing.Size(237, 20)
        Me.txtPN0.TabIndex = 0
        '
        'tabWeightings
        '
        Me.tabWeightings.BackColor = System.Drawing.SystemColors.Control
        Me.tabWeightings.Controls.Add(Me.cboDefaultUnsatisfactoryLOS)
        Me.tabWeightings.Controls.Add(Me.lblDefaultUnsatisfactoryLOS)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS5)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS4)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS3)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS2)
        Me.tabWeightings.Controls.Add(Me.cboRelLOS1)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS5)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS4)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS3)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS2)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS1)
        Me.tabWeightings.Controls.Add(Me.lblRelLOS)
        Me.tabWeightings.Controls.Add(Me.txtMSF5)
        Me.tabWeightings.Controls.Add(Me.lblMODE5)
        Me.tabWeightings.Controls.Add(Me.txtMSF4)
        Me.tabWeightings.Controls.Add(Me.lblMODE4)
        Me.tabWeightings.Controls.Add(Me.txtMSF3)
        Me.tabWeightings.Controls.Add(Me.lblMODE3)
        Me.tabWeightings.Controls.Add(Me.txtMSF2)
        Me.tabWeightings.Controls.Add(Me.lblMODE2)
        Me.tabWeightings.Controls.Add(Me.txtMSF1)
        Me.tabWeightings.Controls.Add(Me.lblMODE1)
        Me.tabWeightings.Controls.Add(Me.txtMSF0)
        Me.tabWeightings.Controls.Add(Me.lblMODE0)
        Me.tabWeightings.Controls.Add(Me.lblMSFactors)
        Me.tabWeightings.Controls.Add(Me.txtRPFWeighting)
        Me.tabWeightings.Controls.Add(Me.lblRPFWeighting)
        Me.tabWeightings.Location = New System.Drawing.Point(4, 22)
        Me.tabWeightings.Name = "tabWeightings"
        Me.tabWeightings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabWeightings.Size = New System.Drawing.Size(972, 662)
        Me.tabWeightings.TabIndex = 1
        Me.tabWeightings.Text = "Weightings"
        '
        'cboDefaultUnsatisfactoryLOS
        '
        Me.cboDefaultUnsatisfactoryLOS.FormattingEnabled = True
        Me.cboDefaultUnsatisfactoryLOS.Location = New System.Drawing.Point(450, 176)
        Me.cboDefaultUnsatisfactoryLOS.Name = "cboDefaultUnsatisfactoryLOS"
        Me.cboDefaultUnsatisfactoryLOS.Size = New System.Drawing.Size(49, 21)
        Me.cboDefaultUnsatisfactoryLOS.TabIndex = 50
        '
        'lblDefaultUnsatisfactoryLOS
        '
        Me.lblDefaultUnsatisfactoryLOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultUnsatisfactoryLOS.Location = New System.Drawing.Point(266, 179)
        Me.lblDefaultUnsatisfactoryLOS.Name = "lblDefaultUnsatisfactoryLOS"
        Me.lblDefaultUnsatisfactoryLOS.Size = New System.Drawing.Size(171, 21)
        Me.lblDefaultUnsatisfactoryLOS.TabIndex = 49
        Me.lblDefaultUnsatisfactoryLOS.Text = "Default Unsatisfactory LOS"
        '
        'cboRelLOS5
        '
        Me.cboRelLOS5.FormattingEnabled = True
        Me.cboRelLOS5.Location = New System.Drawing.Point(450, 40)
        Me.cboRelLOS5.Name = "cboRelLOS5"
        Me.cboRelLOS5.Size = New System.Drawing.Size(49, 21)
        Me.cboRelLOS5.TabIndex = 32
        '
        'cboRelLOS4
        '
        Me.cboRelLOS4.FormattingEnabled = True
        Me.cboRelLOS4.Location = New System.Drawing.Point(450, 67)
        Me.cboRelLOS4.Name = "cboRelLOS4"
        Me.cboRelLOS4.Size = New System.Drawing.Size(49, 21)
        Me.cboRelLOS4.TabIndex = 31
        '
        'cboRelLOS3
        '
        Me.cboRelLOS3.FormattingEnabled = True
        Me.cboRelLOS3.Location = New System.Drawing.Point(450, 95)
        Me.cboRelLOS3.Name = "cboRelLOS3"
        Me.cboRelLOS3.Size = New System.Drawing.Size(49, 21)
        Me.cboRelLOS3.TabIndex = 30
        '
        'cboRelLOS2
        '
        Me.cboRelLOS2.FormattingEnabled = True
        Me.cboRelLOS2.Location = New System.Drawing.Point(450, 122)
        Me.cboRelLOS2.Name = "cboRelLOS2"
        Me.cboRelLOS2.Size = New System.Drawing.Size(49, 21)
        Me.cboRelLOS2.TabIndex = 29
        '
        'cboRelLOS1
        '
        Me.cboRelLOS1.FormattingEnabled = True
        Me.cboRelLOS1.Location = New System.Drawing.Point(450, 149)
        Me.cboRelLOS1.Name = "cboRelLOS1"
        Me.cboRelLOS1.Size = New System.Drawing.Size(49, 21)
        Me.cboRelLOS1.TabIndex = 28
        '
        'lblRelLOS5
        '
        Me.lblRelLOS5.AutoSize = True
        Me.lblRelLOS5.Location = New System.Drawing.Point(269, 43)
        Me.lblRelLOS5.Name = "lblRelLOS5"
        Me.lblRelLOS5.Size = New System.Drawing.Size(23, 13)
        Me.lblRelLOS5.TabIndex = 26
        Me.lblRelLOS5.Text = "Obj"
        '
        'lblRelLOS4
        '
        Me.lblRelLOS4.AutoSize = True
        Me.lblRelLOS4.Location = New System.Drawing.Point(269, 70)
        Me.lblRelLOS4.Name = "lblRelLOS4"
        Me.lblRelLOS4.Size = New System.Drawing.Size(23, 13)
        Me.lblRelLOS4.TabIndex = 24
        Me.lblRelLOS4.Text = "Obj"
        '
        'lblRelLOS3
        '
        Me.lblRelLOS3.AutoSize = True
        Me.lblRelLOS3.Location = New System.Drawing.Point(269, 98)
        Me.lblRelLOS3.Name = "lblRelLOS3"
        Me.lblRelLOS3.Size = New System.Drawing.Size(23, 13)
        Me.lblRelLOS3.TabIndex = 22
        Me.lblRelLOS3.Text = "Obj"
        '
        'lblRelLOS2
        '
        Me.lblRelLOS2.AutoSize = True
        Me.lblRelLOS2.Location = New System.Drawing.Point(269, 125)
        Me.lblRelLOS2.Name = "lblRelLOS2"
        Me.lblRelLOS2.Size = New System.Drawing.Size(23, 13)
        Me.lblRelLOS2.TabIndex = 20
        Me.lblRelLOS2.Text = "Obj"
        '
        'lblRelLOS1
        '
        Me.lblRelLOS1.AutoSize = True
        Me.lblRelLOS1.Location = New System.Drawing.Point(269, 152)
        Me.lblRelLOS1.Name = "lblRelLOS1"
        Me.lblRelLOS1.Size = New System.Drawing.Size(23, 13)
        Me.lblRelLOS1.TabIndex = 18
        Me.lblRelLOS1.Text = "Obj"
        '
        'lblRelLOS
        '
        Me.lblRelLOS.AutoSize = True
        Me.lblRelLOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelLOS.Location = New System.Drawing.Point(266, 20)
        Me.lblRelLOS.Name = "lblRelLOS"
        Me.lblRelLOS.Size = New System.Drawing.Size(127, 13)
        Me.lblRelLOS.TabIndex = 15
        Me.lblRelLOS.Text = "Default Relative LOS"
        '
        'txtMSF5
        '
        Me.txtMSF5.Location = New System.Drawing.Point(106, 206)
        Me.txtMSF5.Name = "txtMSF5"
        Me.txtMSF5.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF5.TabIndex = 14
        '
        'lblMODE5
        '
        Me.lblMODE5.AutoSize = True
        Me.lblMODE5.Location = New System.Drawing.Point(6, 209)
        Me.lblMODE5.Name = "lblMODE5"
        Me.lblMODE5.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE5.TabIndex = 13
        Me.lblMODE5.Text = "MODE0"
        '
        'txtMSF4
        '
        Me.txtMSF4.Location = New System.Drawing.Point(106, 180)
        Me.txtMSF4.Name = "txtMSF4"
        Me.txtMSF4.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF4.TabIndex = 12
        '
        'lblMODE4
        '
        Me.lblMODE4.AutoSize = True
        Me.lblMODE4.Location = New System.Drawing.Point(6, 183)
        Me.lblMODE4.Name = "lblMODE4"
        Me.lblMODE4.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE4.TabIndex = 11
        Me.lblMODE4.Text = "MODE0"
        '
        'txtMSF3
        '
        Me.txtMSF3.Location = New System.Drawing.Point(106, 154)
        Me.txtMSF3.Name = "txtMSF3"
        Me.txtMSF3.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF3.TabIndex = 10
        '
        'lblMODE3
        '
        Me.lblMODE3.AutoSize = True
        Me.lblMODE3.Location = New System.Drawing.Point(6, 157)
        Me.lblMODE3.Name = "lblMODE3"
        Me.lblMODE3.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE3.TabIndex = 9
        Me.lblMODE3.Text = "MODE0"
        '
        'txtMSF2
        '
        Me.txtMSF2.Location = New System.Drawing.Point(106, 128)
        Me.txtMSF2.Name = "txtMSF2"
        Me.txtMSF2.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF2.TabIndex = 8
        '
        'lblMODE2
        '
        Me.lblMODE2.AutoSize = True
        Me.lblMODE2.Location = New System.Drawing.Point(6, 131)
        Me.lblMODE2.Name = "lblMODE2"
        Me.lblMODE2.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE2.TabIndex = 7
        Me.lblMODE2.Text = "MODE0"
        '
        'txtMSF1
        '
        Me.txtMSF1.Location = New System.Drawing.Point(106, 102)
        Me.txtMSF1.Name = "txtMSF1"
        Me.txtMSF1.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF1.TabIndex = 6
        '
        'lblMODE1
        '
        Me.lblMODE1.AutoSize = True
        Me.lblMODE1.Location = New System.Drawing.Point(6, 105)
        Me.lblMODE1.Name = "lblMODE1"
        Me.lblMODE1.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE1.TabIndex = 5
        Me.lblMODE1.Text = "MODE0"
        '
        'txtMSF0
        '
        Me.txtMSF0.Location = New System.Drawing.Point(106, 76)
        Me.txtMSF0.Name = "txtMSF0"
        Me.txtMSF0.Size = New System.Drawing.Size(30, 20)
        Me.txtMSF0.TabIndex = 4
        '
        'lblMODE0
        '
        Me.lblMODE0.AutoSize = True
        Me.lblMODE0.Location = New System.Drawing.Point(6, 79)
        Me.lblMODE0.Name = "lblMODE0"
        Me.lblMODE0.Size = New System.Drawing.Size(45, 13)
        Me.lblMODE0.TabIndex = 3
        Me.lblMODE0.Text = "MODE0"
        '
        'lblMSFactors
        '
        Me.lblMSFactors.AutoSize = True
        Me.lblMSFactors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSFactors.Location = New System.Drawing.Point(6, 56)
        Me.lblMSFactors.Name = "lblMSFactors"
        Me.lblMSFactors.Size = New System.Drawing.Size(159, 13)
        Me.lblMSFactors.TabIndex = 2
        Me.lblMSFactors.Text = "Default Mode Shift Factors"
        '
        'txtRPFWeighting
        '
        Me.txtRPFWeighting.Location = New System.Drawing.Point(149, 17)
        Me.txtRPFWeighting.Name = "txtRPFWeighting"
        Me.txtRPFWeighting.Size = New System.Drawing.Size(45, 20)
        Me.txtRPFWeighting.TabIndex = 1
        '
        'lblRPFWeighting
        '
        Me.lblRPFWeighting.AutoSize = True
        Me.lblRPFWeighting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRPFWeighting.Location = New System.Drawing.Point(6, 20)
        Me.lblRPFWeighting.Name = "lblRPFWeighting"
        Me.lblRPFWeighting.Size = New System.Drawing.Size(137, 13)
        Me.lblRPFWeighting.TabIndex = 0
        Me.lblRPFWeighting.Text = "Default RPF Weighting"
        '
        'tabPriorities
        '
        Me.tabPriorities.BackColor = System.Drawing.SystemColors.Control
        Me.tabPriorities.Controls.Add(Me.cboAssessType)
        Me.tabPriorities.Controls.Add(Me.lblHelp)
        Me.tabPriorities.Controls.Add(Me.cboLevel)
        Me.tabPriorities.Controls.Add(Me.clbPeriods)
        Me.tabPriorities.Controls.Add(Me.clbPlaces)
        Me.tabPriorities.Controls.Add(Me.cboPrincipalNetwork)
        Me.tabPriorities.Controls.Add(Me.cboPriorityRoute)
        Me.tabPriorities.Controls.Add(Me.cboPriority)
        Me.tabPriorities.Controls.Add(Me.cboMode)
        Me.tabPriorities.Controls.Add(Me.btnDeleteRow)
        Me.tabPriorities.Controls.Add(Me.btnInsertRow)
        Me.tabPriorities.Controls.Add(Me.btnAddRow)
        Me.tabPriorities.Controls.Add(Me.dgvPriorities)
        Me.tabPriorities.Location = New System.Drawing.Point(4, 22)
        Me.tabPriorities.Name = "tabPriorities"
        Me.tabPriorities.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPriorities.Size = New System.Drawing.Size(972, 662)
        Me.tabPriorities.TabIndex = 2
        Me.tabPriorities.Text = "Priorities"
        '
        'cboAssessType
        '
        Me.cboAssessType.DropDownWidth = 100
        Me.cboAssessType.FormattingEnabled = True
        Me.cboAssessType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssessType.Location = New System.Drawing.Point(41, 498)
        Me.cboAssessType.Name = "cboAssessType"
        Me.cboAssessType.Size = New System.Drawing.Size(91, 21)
        Me.cboAssessType.TabIndex = 12
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.Location = New System.Drawing.Point(6, 8)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(297, 13)
        Me.lblHelp.TabIndex = 11
        Me.lblHelp.Text = "Priority Rules are applied in the order given in the table below."
        '
        'cboLevel
        '
        Me.cboLevel.FormattingEnabled = True
        Me.cboLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel.Location = New System.Drawing.Point(138, 498)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(48, 21)
        Me.cboLevel.TabIndex = 10
        '
        'clbPeriods
        '
        Me.clbPeriods.CheckOnClick = True
        Me.clbPeriods.FormattingEnabled = True
        Me.clbPeriods.Location = New System.Drawing.Point(814, 499)
        Me.clbPeriods.Name = "clbPeriods"
        Me.clbPeriods.Size = New System.Drawing.Size(130, 109)
        Me.clbPeriods.TabIndex = 9
        '
        'clbPlaces
        '
        Me.clbPlaces.CheckOnClick = True
        Me.clbPlaces.FormattingEnabled = True
        Me.clbPlaces.Location = New System.Drawing.Point(661, 499)
        Me.clbPlaces.Name = "clbPlaces"
        Me.clbPlaces.Size = New System.Drawing.Size(137, 109)
        Me.clbPlaces.TabIndex = 8
        '
        'cboPrincipalNetwork
        '
        Me.cboPrincipalNetwork.DropDownWidth = 200
        Me.cboPrincipalNetwork.FormattingEnabled = True
        Me.cboPrincipalNetwork.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrincipalNetwork.Location = New System.Drawing.Point(523, 498)
        Me.cboPrincipalNetwork.MaxDropDownItems = 10
        Me.cboPrincipalNetwork.Name = "cboPrincipalNetwork"
        Me.cboPrincipalNetwork.Size = New System.Drawing.Size(132, 21)
        Me.cboPrincipalNetwork.TabIndex = 7
        '
        'cboPriorityRoute
        '
        Me.cboPriorityRoute.DropDownWidth = 200
        Me.cboPriorityRoute.FormattingEnabled = True
        Me.cboPriorityRoute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriorityRoute.Location = New System.Drawing.Point(374, 498)
        Me.cboPriorityRoute.MaxDropDownItems = 10
        Me.cboPriorityRoute.Name = "cboPriorityRoute"
        Me.cboPriorityRoute.Size = New System.Drawing.Size(143, 21)
        Me.cboPriorityRoute.TabIndex = 6
        '
        'cboPriority
        '
        Me.cboPriority.DropDownWidth = 150
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.Location = New System.Drawing.Point(279, 498)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(89, 21)
        Me.cboPriority.TabIndex = 5
        '
        'cboMode
        '
        Me.cboMode.DropDownWidth = 100
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Location = New System.Drawing.Point(192, 498)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(81, 21)
        Me.cboMode.TabIndex = 4
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.Location = New System.Drawing.Point(768, 3)
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(74, 22)
        Me.btnDeleteRow.TabIndex = 3
        Me.btnDeleteRow.Text = "Delete Row"
        Me.btnDeleteRow.UseVisualStyleBackColor = True
        '
        'btnInsertRow
        '
        Me.btnInsertRow.Location = New System.Drawing.Point(688, 3)
        Me.btnInsertRow.Name = "btnInsertRow"
        Me.btnInsertRow.Size = New System.Drawing.Size(74, 22)
        Me.btnInsertRow.TabIndex = 2
        Me.btnInsertRow.Text = "Insert Row"
        Me.btnInsertRow.UseVisualStyleBackColor = True
        '
        'btnAddRow
        '
        Me.btnAddRow.Location = New System.Drawing.Point(608, 3)
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(74, 22)
        Me.btnAddRow.TabIndex = 1
        Me.btnAddRow.Text = "Add Row"
        Me.btnAddRow.UseVisualStyleBackColor = True
        '
        'dgvPriorities
        '
        Me.dgvPriorities.AllowUserToAddRows = False
        Me.dgvPriorities.AllowUserToDeleteRows = False
        Me.dgvPriorities.AllowUserToResizeColumns = False
        Me.dgvPriorities.AllowUserToResizeRows = False
        Me.dgvPriorities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPriorities.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Type, Me.Level, Me.Mode, Me.Priority, Me.PriorityRoute, Me.PrincipalNetwork, Me.Places, Me.Periods})
        Me.dgvPriorities.Location = New System.Drawing.Point(0, 26)
        Me.dgvPriorities.MultiSelect = False
        Me.dgvPriorities.Name = "dgvPriorities"
        Me.dgvPriorities.ReadOnly = True
        Me.dgvPriorities.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvPriorities.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPriorities.Size = New System.Drawing.Size(944, 456)
        Me.dgvPriorities.TabIndex = 0
        '
        'Type
        '
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'Level
        '
        Me.Level.HeaderText = "Level"
        Me.Level.Name = "Level"
        Me.Level.ReadOnly = True
        Me.Level.Width = 50
        '
        'Mode
        '
        Me.Mode.HeaderText = "Mode"
        Me.Mode.Name = "Mode"
        Me.Mode.ReadOnly = True
        Me.Mode.Width = 80
        '
        'Priority
        '
        Me.Priority.HeaderText = "Priority"
        Me.Priority.Name = "Priority"
        Me.Priority.ReadOnly = True
        '
        'PriorityRoute
        '
        Me.PriorityRoute.HeaderText = "Priority Route"
        Me.PriorityRoute.Name = "PriorityRoute"
        Me.PriorityRoute.ReadOnly = True
        Me.PriorityRoute.Width = 150
        '
        'PrincipalNetwork
        '
        Me.PrincipalNetwork.HeaderText = "Principal Network"
        Me.PrincipalNetwork.Name = "PrincipalNetwork"
        Me.PrincipalNetwork.ReadOnly = True
        Me.PrincipalNetwork.Width = 120
        '
        'Places
        '
        Me.Places.HeaderText = "Places"
        Me.Places.Name = "Places"
        Me.Places.ReadOnly = True
        Me.Places.Width = 150
        '
        'Periods
        '
        Me.Periods.HeaderText = "Periods"
        Me.Periods.Name = "Periods"
        Me.Periods.ReadOnly = True
        Me.Periods.Width = 150
        '
        'tabREF
        '
        Me.tabREF.BackColor = System.Drawing.SystemColors.Control
        Me.tabREF.Controls.Add(Me.lblREFPeriod)
        Me.tabREF.Controls.Add(Me.cboREFPeriod)
        Me.tabREF.Controls.Add(Me.txtBaseOccupancy)
        Me.tabREF.Controls.Add(Me.lblBaseOccupancy)
        Me.tabREF.Controls.Add(Me.txtBaseCost)
        Me.tabREF.Controls.Add(Me.lblBaseCost)
        Me.tabREF.Controls.Add(Me.txtOccupancy5)
        Me.tabREF.Controls.Add(Me.txtOccupancy4)
        Me.tabREF.Controls.Add(Me.txtOccupancy3)
        Me.tabREF.Controls.Add(Me.txtOccupancy2)
        Me.tabREF.Controls.Add(Me.txtOccupancy1)
        Me.tabREF.Controls.Add(Me.lblOccupancy)
        Me.tabREF.Controls.Add(Me.txtOccupancy0)
        Me.tabREF.Controls.Add(Me.txtCost5)
        Me.tabREF.Controls.Add(Me.lblREFMode5)
        Me.tabREF.Controls.Add(Me.txtCost4)
        Me.tabREF.Controls.Add(Me.lblREFMode4)
        Me.tabREF.Controls.Add(Me.txtCost3)
        Me.tabREF.Controls.Add(Me.lblREFMode3)
        Me.tabREF.Controls.Add(Me.txtCost2)
        Me.tabREF.Controls.Add(Me.lblREFMode2)
        Me.tabREF.Controls.Add(Me.txtCost1)
        Me.tabREF.Controls.Add(Me.lblREFMode1)
        Me.tabREF.Controls.Add(Me.txtCost0)
        Me.tabREF.Controls.Add(Me.lblREFMode0)
        Me.tabREF.Controls.Add(Me.lblUnitCost)
        Me.tabREF.Controls.Add(Me.txtBaseVolume)
        Me.tabREF.Controls.Add(Me.lblBaseVolume)
        Me.tabREF.Location = New System.Drawing.Point(4, 22)
        Me.tabREF.Name = "tabREF"
        Me.tabREF.Padding = New System.Windows.Forms.Padding(3)
        Me.tabREF.Size = New System.Drawing.Size(972, 662)
        Me.tabREF.TabIndex = 3
        Me.tabREF.Text = "REF"
        '
        'lblREFPeriod
        '
        Me.lblREFPeriod.AutoSize = True
        Me.lblREFPeriod.Location = New System.Drawing.Point(19, 127)
        Me.lblREFPeriod.Name = "lblREFPeriod"
        Me.lblREFPeriod.Size = New System.Drawing.Size(37, 13)
        Me.lblREFPeriod.TabIndex = 42
        Me.lblREFPeriod.Text = "Period"
        '
        'cboREFPeriod
        '
        Me.cboREFPeriod.FormattingEnabled = True
        Me.cboREFPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboREFPeriod.Location = New System.Drawing.Point(62, 124)
        Me.cboREFPeriod.Name = "cboREFPeriod"
        Me.cboREFPeriod.Size = New System.Drawing.Size(95, 21)
        Me.cboREFPeriod.TabIndex = 41
        '
        'txtBaseOccupancy
        '
        Me.txtBaseOccupancy.Location = New System.Drawing.Point(119, 72)
        Me.txtBaseOccupancy.Name = "txtBaseOccupancy"
        Me.txtBaseOccupancy.Size = New System.Drawing.Size(67, 20)
        Me.txtBaseOccupancy.TabIndex = 40
        '
        'lblBaseOccupancy
        '
        Me.lblBaseOccupancy.AutoSize = True
        Me.lblBaseOccupancy.Location = New System.Drawing.Point(19, 75)
        Me.lblBaseOccupancy.Name = "lblBaseOccupancy"
        Me.lblBaseOccupancy.Size = New System.Drawing.Size(89, 13)
        Me.lblBaseOccupancy.TabIndex = 39
        Me.lblBaseOccupancy.Text = "Base Occupancy"
        '
        'txtBaseCost
        '
        Me.txtBaseCost.Location = New System.Drawing.Point(119, 46)
        Me.txtBaseCost.Name = "txtBaseCost"
        Me.txtBaseCost.Size = New System.Drawing.Size(67, 20)
        Me.txtBaseCost.TabIndex = 38
        '
        'lblBaseCost
        '
        Me.lblBaseCost.AutoSize = True
        Me.lblBaseCost.Location = New System.Drawing.Point(19, 49)
        Me.lblBaseCost.Name = "lblBaseCost"
        Me.lblBaseCost.Size = New System.Drawing.Size(77, 13)
        Me.lblBaseCost.TabIndex = 37
        Me.lblBaseCost.Text = "Base Unit Cost"
        '
        'txtOccupancy5
        '
        Me.txtOccupancy5.Location = New System.Drawing.Point(213, 294)
        Me.txtOccupancy5.Name = "txtOccupancy5"
        Me.txtOccupancy5.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy5.TabIndex = 36
        '
        'txtOccupancy4
        '
        Me.txtOccupancy4.Location = New System.Drawing.Point(213, 268)
        Me.txtOccupancy4.Name = "txtOccupancy4"
        Me.txtOccupancy4.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy4.TabIndex = 35
        '
        'txtOccupancy3
        '
        Me.txtOccupancy3.Location = New System.Drawing.Point(213, 242)
        Me.txtOccupancy3.Name = "txtOccupancy3"
        Me.txtOccupancy3.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy3.TabIndex = 34
        '
        'txtOccupancy2
        '
        Me.txtOccupancy2.Location = New System.Drawing.Point(213, 216)
        Me.txtOccupancy2.Name = "txtOccupancy2"
        Me.txtOccupancy2.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy2.TabIndex = 33
        '
        'txtOccupancy1
        '
        Me.txtOccupancy1.Location = New System.Drawing.Point(213, 190)
        Me.txtOccupancy1.Name = "txtOccupancy1"
        Me.txtOccupancy1.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy1.TabIndex = 32
        '
        'lblOccupancy
        '
        Me.lblOccupancy.AutoSize = True
        Me.lblOccupancy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccupancy.Location = New System.Drawing.Point(192, 148)
        Me.lblOccupancy.Name = "lblOccupancy"
        Me.lblOccupancy.Size = New System.Drawing.Size(71, 13)
        Me.lblOccupancy.TabIndex = 31
        Me.lblOccupancy.Text = "Occupancy"
        '
        'txtOccupancy0
        '
        Me.txtOccupancy0.Location = New System.Drawing.Point(213, 164)
        Me.txtOccupancy0.Name = "txtOccupancy0"
        Me.txtOccupancy0.Size = New System.Drawing.Size(30, 20)
        Me.txtOccupancy0.TabIndex = 30
        '
        'txtCost5
        '
        Me.txtCost5.Location = New System.Drawing.Point(119, 294)
        Me.txtCost5.Name = "txtCost5"
        Me.txtCost5.Size = New System.Drawing.Size(30, 20)
        Me.txtCost5.TabIndex = 29
        '
        'lblREFMode5
        '
        Me.lblREFMode5.AutoSize = True
        Me.lblREFMode5.Location = New System.Drawing.Point(19, 297)
        Me.lblREFMode5.Name = "lblREFMode5"
        Me.lblREFMode5.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode5.TabIndex = 28
        Me.lblREFMode5.Text = "MODE0"
        '
        'txtCost4
        '
        Me.txtCost4.Location = New System.Drawing.Point(119, 268)
        Me.txtCost4.Name = "txtCost4"
        Me.txtCost4.Size = New System.Drawing.Size(30, 20)
        Me.txtCost4.TabIndex = 27
        '
        'lblREFMode4
        '
        Me.lblREFMode4.AutoSize = True
        Me.lblREFMode4.Location = New System.Drawing.Point(19, 271)
        Me.lblREFMode4.Name = "lblREFMode4"
        Me.lblREFMode4.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode4.TabIndex = 26
        Me.lblREFMode4.Text = "MODE0"
        '
        'txtCost3
        '
        Me.txtCost3.Location = New System.Drawing.Point(119, 242)
        Me.txtCost3.Name = "txtCost3"
        Me.txtCost3.Size = New System.Drawing.Size(30, 20)
        Me.txtCost3.TabIndex = 25
        '
        'lblREFMode3
        '
        Me.lblREFMode3.AutoSize = True
        Me.lblREFMode3.Location = New System.Drawing.Point(19, 245)
        Me.lblREFMode3.Name = "lblREFMode3"
        Me.lblREFMode3.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode3.TabIndex = 24
        Me.lblREFMode3.Text = "MODE0"
        '
        'txtCost2
        '
        Me.txtCost2.Location = New System.Drawing.Point(119, 216)
        Me.txtCost2.Name = "txtCost2"
        Me.txtCost2.Size = New System.Drawing.Size(30, 20)
        Me.txtCost2.TabIndex = 23
        '
        'lblREFMode2
        '
        Me.lblREFMode2.AutoSize = True
        Me.lblREFMode2.Location = New System.Drawing.Point(19, 219)
        Me.lblREFMode2.Name = "lblREFMode2"
        Me.lblREFMode2.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode2.TabIndex = 22
        Me.lblREFMode2.Text = "MODE0"
        '
        'txtCost1
        '
        Me.txtCost1.Location = New System.Drawing.Point(119, 190)
        Me.txtCost1.Name = "txtCost1"
        Me.txtCost1.Size = New System.Drawing.Size(30, 20)
        Me.txtCost1.TabIndex = 21
        '
        'lblREFMode1
        '
        Me.lblREFMode1.AutoSize = True
        Me.lblREFMode1.Location = New System.Drawing.Point(19, 193)
        Me.lblREFMode1.Name = "lblREFMode1"
        Me.lblREFMode1.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode1.TabIndex = 20
        Me.lblREFMode1.Text = "MODE0"
        '
        'txtCost0
        '
        Me.txtCost0.Location = New System.Drawing.Point(119, 164)
        Me.txtCost0.Name = "txtCost0"
        Me.txtCost0.Size = New System.Drawing.Size(30, 20)
        Me.txtCost0.TabIndex = 19
        '
        'lblREFMode0
        '
        Me.lblREFMode0.AutoSize = True
        Me.lblREFMode0.Location = New System.Drawing.Point(19, 167)
        Me.lblREFMode0.Name = "lblREFMode0"
        Me.lblREFMode0.Size = New System.Drawing.Size(45, 13)
        Me.lblREFMode0.TabIndex = 18
        Me.lblREFMode0.Text = "MODE0"
        '
        'lblUnitCost
        '
        Me.lblUnitCost.AutoSize = True
        Me.lblUnitCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitCost.Location = New System.Drawing.Point(103, 148)
        Me.lblUnitCost.Name = "lblUnitCost"
        Me.lblUnitCost.Size = New System.Drawing.Size(59, 13)
        Me.lblUnitCost.TabIndex = 17
        Me.lblUnitCost.Text = "Unit Cost"
        '
        'txtBaseVolume
        '
        Me.txtBaseVolume.Location = New System.Drawing.Point(119, 20)
        Me.txtBaseVolume.Name = "txtBaseVolume"
        Me.txtBaseVolume.Size = New System.Drawing.Size(67, 20)
        Me.txtBaseVolume.TabIndex = 16
        '
        'lblBaseVolume
        '
        Me.lblBaseVolume.AutoSize = True
        Me.lblBaseVolume.Location = New System.Drawing.Point(19, 23)
        Me.lblBaseVolume.Name = "lblBaseVolume"
        Me.lblBaseVolume.Size = New System.Drawing.Size(69, 13)
        Me.lblBaseVolume.TabIndex = 15
        Me.lblBaseVolume.Text = "Base Volume"
        '
        'tabThruPut
        '
        Me.tabThruPut.BackColor = System.Drawing.SystemColors.Control
        Me.tabThruPut.Controls.Add(Me.lblThruPutList3)
        Me.tabThruPut.Controls.Add(Me.lblThruPutList2)
        Me.tabThruPut.Controls.Add(Me.lblThruPutList1)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval5)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval4)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval3)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval2)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval1)
        Me.tabThruPut.Controls.Add(Me.txtThruPutInterval0)
        Me.tabThruPut.Controls.Add(Me.lblThruPutInterval)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax5)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax4)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax3)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax2)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax1)
        Me.tabThruPut.Controls.Add(Me.txtThruPutMax0)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMax)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits5)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits4)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits3)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits2)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits1)
        Me.tabThruPut.Controls.Add(Me.txtThruPutUnits0)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode5)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode4)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode3)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode2)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode1)
        Me.tabThruPut.Controls.Add(Me.lblThruPutMode0)
        Me.tabThruPut.Controls.Add(Me.lblThruPutUnits)
        Me.tabThruPut.Location = New System.Drawing.Point(4, 22)
        Me.tabThruPut.Name = "tabThruPut"
        Me.tabThruPut.Padding = New System.Windows.Forms.Padding(3)
        Me.tabThruPut.Size = New System.Drawing.Size(972, 662)
        Me.tabThruPut.TabIndex = 4
        Me.tabThruPut.Text = "ThruPut"
        '
        'lblThruPutList3
        '
        Me.lblThruPutList3.AutoSize = True
        Me.lblThruPutList3.Location = New System.Drawing.Point(372, 62)
        Me.lblThruPutList3.Name = "lblThruPutList3"
        Me.lblThruPutList3.Size = New System.Drawing.Size(267, 13)
        Me.lblThruPutList3.TabIndex = 65
        Me.lblThruPutList3.Text = "List then increases by 4 times interval until 100% of max"
        '
        'lblThruPutList2
        '
        Me.lblThruPutList2.AutoSize = True
        Me.lblThruPutList2.Location = New System.Drawing.Point(372, 49)
        Me.lblThruPutList2.Name = "lblThruPutList2"
        Me.lblThruPutList2.Size = New System.Drawing.Size(264, 13)
        Me.lblThruPutList2.TabIndex = 64
        Me.lblThruPutList2.Text = "List then increases by 2 times interval until 50% of max."
        '
        'lblThruPutList1
        '
        Me.lblThruPutList1.AutoSize = True
        Me.lblThruPutList1.Location = New System.Drawing.Point(372, 36)
        Me.lblThruPutList1.Name = "lblThruPutList1"
        Me.lblThruPutList1.Size = New System.Drawing.Size(310, 13)
        Me.lblThruPutList1.TabIndex = 63
        Me.lblThruPutList1.Text = "ThruPut Lists start at 0 and increase by interval until 25% of max."
        '
        'txtThruPutInterval5
        '
        Me.txtThruPutInterval5.Location = New System.Drawing.Point(297, 166)
        Me.txtThruPutInterval5.Name = "txtThruPutInterval5"
        Me.txtThruPutInterval5.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval5.TabIndex = 61
        '
        'txtThruPutInterval4
        '
        Me.txtThruPutInterval4.Location = New System.Drawing.Point(297, 140)
        Me.txtThruPutInterval4.Name = "txtThruPutInterval4"
        Me.txtThruPutInterval4.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval4.TabIndex = 60
        '
        'txtThruPutInterval3
        '
        Me.txtThruPutInterval3.Location = New System.Drawing.Point(297, 114)
        Me.txtThruPutInterval3.Name = "txtThruPutInterval3"
        Me.txtThruPutInterval3.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval3.TabIndex = 59
        '
        'txtThruPutInterval2
        '
        Me.txtThruPutInterval2.Location = New System.Drawing.Point(297, 88)
        Me.txtThruPutInterval2.Name = "txtThruPutInterval2"
        Me.txtThruPutInterval2.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval2.TabIndex = 58
        '
        'txtThruPutInterval1
        '
        Me.txtThruPutInterval1.Location = New System.Drawing.Point(297, 62)
        Me.txtThruPutInterval1.Name = "txtThruPutInterval1"
        Me.txtThruPutInterval1.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval1.TabIndex = 57
        '
        'txtThruPutInterval0
        '
        Me.txtThruPutInterval0.Location = New System.Drawing.Point(297, 36)
        Me.txtThruPutInterval0.Name = "txtThruPutInterval0"
        Me.txtThruPutInterval0.Size = New System.Drawing.Size(47, 20)
        Me.txtThruPutInterval0.TabIndex = 56
        '
        'lblThruPutInterval
        '
        Me.lblThruPutInterval.AutoSize = True
        Me.lblThruPutInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThruPutInterval.Location = New System.Drawing.Point(294, 20)
        Me.lblThruPutInterval.Name = "lblThruPutInterval"
        Me.lblThruPutInterval.Size = New System.Drawing.Size(50, 13)
        Me.lblThruPutInterval.TabIndex = 55
        Me.lblThruPutInterval.Text = "Interval"
        '
        'txtThruPutMax5
        '
        Me.txtThruPutMax5.Location = New System.Drawing.Point(207, 166)
        Me.txtThruPutMax5.Name = "txtThruPutMax5"
        Me.txtThruPutMax5.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax5.TabIndex = 54
        '
        'txtThruPutMax4
        '
        Me.txtThruPutMax4.Location = New System.Drawing.Point(207, 140)
        Me.txtThruPutMax4.Name = "txtThruPutMax4"
        Me.txtThruPutMax4.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax4.TabIndex = 53
        '
        'txtThruPutMax3
        '
        Me.txtThruPutMax3.Location = New System.Drawing.Point(207, 114)
        Me.txtThruPutMax3.Name = "txtThruPutMax3"
        Me.txtThruPutMax3.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax3.TabIndex = 52
        '
        'txtThruPutMax2
        '
        Me.txtThruPutMax2.Location = New System.Drawing.Point(207, 88)
        Me.txtThruPutMax2.Name = "txtThruPutMax2"
        Me.txtThruPutMax2.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax2.TabIndex = 51
        '
        'txtThruPutMax1
        '
        Me.txtThruPutMax1.Location = New System.Drawing.Point(207, 62)
        Me.txtThruPutMax1.Name = "txtThruPutMax1"
        Me.txtThruPutMax1.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax1.TabIndex = 50
        '
        'txtThruPutMax0
        '
        Me.txtThruPutMax0.Location = New System.Drawing.Point(207, 36)
        Me.txtThruPutMax0.Name = "txtThruPutMax0"
        Me.txtThruPutMax0.Size = New System.Drawing.Size(63, 20)
        Me.txtThruPutMax0.TabIndex = 49
        '
        'lblThruPutMax
        '
        Me.lblThruPutMax.AutoSize = True
        Me.lblThruPutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThruPutMax.Location = New System.Drawing.Point(204, 20)
        Me.lblThruPutMax.Name = "lblThruPutMax"
        Me.lblThruPutMax.Size = New System.Drawing.Size(66, 13)
        Me.lblThruPutMax.TabIndex = 48
        Me.lblThruPutMax.Text = "Max Value"
        '
        'txtThruPutUnits5
        '
        Me.txtThruPutUnits5.Location = New System.Drawing.Point(105, 166)
        Me.txtThruPutUnits5.Name = "txtThruPutUnits5"
        Me.txtThruPutUnits5.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits5.TabIndex = 47
        '
        'txtThruPutUnits4
        '
        Me.txtThruPutUnits4.Location = New System.Drawing.Point(105, 140)
        Me.txtThruPutUnits4.Name = "txtThruPutUnits4"
        Me.txtThruPutUnits4.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits4.TabIndex = 46
        '
        'txtThruPutUnits3
        '
        Me.txtThruPutUnits3.Location = New System.Drawing.Point(105, 114)
        Me.txtThruPutUnits3.Name = "txtThruPutUnits3"
        Me.txtThruPutUnits3.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits3.TabIndex = 45
        '
        'txtThruPutUnits2
        '
        Me.txtThruPutUnits2.Location = New System.Drawing.Point(105, 88)
        Me.txtThruPutUnits2.Name = "txtThruPutUnits2"
        Me.txtThruPutUnits2.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits2.TabIndex = 44
        '
        'txtThruPutUnits1
        '
        Me.txtThruPutUnits1.Location = New System.Drawing.Point(105, 62)
        Me.txtThruPutUnits1.Name = "txtThruPutUnits1"
        Me.txtThruPutUnits1.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits1.TabIndex = 43
        '
        'txtThruPutUnits0
        '
        Me.txtThruPutUnits0.Location = New System.Drawing.Point(105, 36)
        Me.txtThruPutUnits0.Name = "txtThruPutUnits0"
        Me.txtThruPutUnits0.Size = New System.Drawing.Size(74, 20)
        Me.txtThruPutUnits0.TabIndex = 42
        '
        'lblThruPutMode5
        '
        Me.lblThruPutMode5.AutoSize = True
        Me.lblThruPutMode5.Location = New System.Drawing.Point(6, 169)
        Me.lblThruPutMode5.Name = "lblThruPutMode5"
        Me.lblThruPutMode5.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode5.TabIndex = 41
        Me.lblThruPutMode5.Text = "MODE0"
        '
        'lblThruPutMode4
        '
        Me.lblThruPutMode4.AutoSize = True
        Me.lblThruPutMode4.Location = New System.Drawing.Point(6, 143)
        Me.lblThruPutMode4.Name = "lblThruPutMode4"
        Me.lblThruPutMode4.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode4.TabIndex = 39
        Me.lblThruPutMode4.Text = "MODE0"
        '
        'lblThruPutMode3
        '
        Me.lblThruPutMode3.AutoSize = True
        Me.lblThruPutMode3.Location = New System.Drawing.Point(6, 117)
        Me.lblThruPutMode3.Name = "lblThruPutMode3"
        Me.lblThruPutMode3.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode3.TabIndex = 37
        Me.lblThruPutMode3.Text = "MODE0"
        '
        'lblThruPutMode2
        '
        Me.lblThruPutMode2.AutoSize = True
        Me.lblThruPutMode2.Location = New System.Drawing.Point(6, 91)
        Me.lblThruPutMode2.Name = "lblThruPutMode2"
        Me.lblThruPutMode2.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode2.TabIndex = 35
        Me.lblThruPutMode2.Text = "MODE0"
        '
        'lblThruPutMode1
        '
        Me.lblThruPutMode1.AutoSize = True
        Me.lblThruPutMode1.Location = New System.Drawing.Point(6, 65)
        Me.lblThruPutMode1.Name = "lblThruPutMode1"
        Me.lblThruPutMode1.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode1.TabIndex = 33
        Me.lblThruPutMode1.Text = "MODE0"
        '
        'lblThruPutMode0
        '
        Me.lblThruPutMode0.AutoSize = True
        Me.lblThruPutMode0.Location = New System.Drawing.Point(6, 39)
        Me.lblThruPutMode0.Name = "lblThruPutMode0"
        Me.lblThruPutMode0.Size = New System.Drawing.Size(45, 13)
        Me.lblThruPutMode0.TabIndex = 31
        Me.lblThruPutMode0.Text = "MODE0"
        '
        'lblThruPutUnits
        '
        Me.lblThruPutUnits.AutoSize = True
        Me.lblThruPutUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThruPutUnits.Location = New System.Drawing.Point(102, 20)
        Me.lblThruPutUnits.Name = "lblThruPutUnits"
        Me.lblThruPutUnits.Size = New System.Drawing.Size(85, 13)
        Me.lblThruPutUnits.TabIndex = 30
        Me.lblThruPutUnits.Text = "ThruPut Units"
        '
        'tabChangeValues
        '
        Me.tabChangeValues.BackColor = System.Drawing.SystemColors.Control
        Me.tabChangeValues.Controls.Add(Me.dgvLevel2)
        Me.tabChangeValues.Controls.Add(Me.dgvLevel1)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel12)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel12)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel11)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel11)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel10)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel10)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel1)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue28)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue28)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue27)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue27)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel22)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel22)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel21)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel21)
        Me.tabChangeValues.Controls.Add(Me.txtConfidenceLevel20)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel20)
        Me.tabChangeValues.Controls.Add(Me.lblConfidenceLevel2)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue26)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue26)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue25)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue25)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue24)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue24)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue23)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue23)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue22)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue22)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue21)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue21)
        Me.tabChangeValues.Controls.Add(Me.txtChangeValue20)
        Me.tabChangeValues.Controls.Add(Me.lblChangeValue20)
        Me.tabChangeValues.Controls.Add(Me.lblLevel2)
        Me.tabChangeValues.Controls.Add(Me.txtChangeLevel12)
        Me.tabChangeValues.Controls.Add(Me.lblChangeLevel12)
        Me.tabChangeValues.Controls.Add(Me.txtChangeLevel11)
        Me.tabChangeValues.Controls.Add(Me.lblChangeLevel11)
        Me.tabChangeValues.Controls.Add(Me.txtChangeLevel10)
        Me.tabChangeValues.Controls.Add(Me.lblChangeLevel10)
        Me.tabChangeValues.Controls.Add(Me.lblLevel1)
        Me.tabChangeValues.Location = New System.Drawing.Point(4, 22)
        Me.tabChangeValues.Name = "tabChangeValues"
        Me.tabChangeValues.Padding = New System.Windows.Forms.Padding(3)
        Me.tabChangeValues.Size = New System.Drawing.Size(972, 662)
        Me.tabChangeValues.TabIndex = 5
        Me.tabChangeValues.Text = "Change Values"
        '
        'dgvLevel2
        '
        Me.dgvLevel2.AllowUserToAddRows = False
        Me.dgvLevel2.AllowUserToDeleteRows = False
        Me.dgvLevel2.AllowUserToResizeColumns = False
        Me.dgvLevel2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLevel2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLevel2.ColumnHeadersHeight = 47
        Me.dgvLevel2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLevel2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLevel2.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvLevel2.Location = New System.Drawing.Point(390, 377)
        Me.dgvLevel2.MultiSelect = False
        Me.dgvLevel2.Name = "dgvLevel2"
        Me.dgvLevel2.ReadOnly = True
        Me.dgvLevel2.RowHeadersVisible = False
        Me.dgvLevel2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvLevel2.Size = New System.Drawing.Size(312, 114)
        Me.dgvLevel2.TabIndex = 41
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.HeaderText = "Change"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn2.HeaderText = "High Confidence"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn3.HeaderText = "Moderate Confidence"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn4.HeaderText = "Low Confidence"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'dgvLevel1
        '
        Me.dgvLevel1.AllowUserToAddRows = False
        Me.dgvLevel1.AllowUserToDeleteRows = False
        Me.dgvLevel1.AllowUserToResizeColumns = False
        Me.dgvLevel1.AllowUserToResizeRows = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLevel1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvLevel1.ColumnHeadersHeight = 47
        Me.dgvLevel1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLevel1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Change, Me.HighConfidence, Me.ModerateConfidence, Me.LowConfidence})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLevel1.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvLevel1.Location = New System.Drawing.Point(9, 377)
        Me.dgvLevel1.MultiSelect = False
        Me.dgvLevel1.Name = "dgvLevel1"
        Me.dgvLevel1.ReadOnly = True
        Me.dgvLevel1.RowHeadersVisible = False
        Me.dgvLevel1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvLevel1.Size = New System.Drawing.Size(283, 114)
        Me.dgvLevel1.TabIndex = 40
        '
        'Change
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Change.DefaultCellStyle = DataGridViewCellStyle18
        Me.Change.HeaderText = "Change"
        Me.Change.Name = "Change"
        Me.Change.ReadOnly = True
        Me.Change.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Change.Width = 70
        '
        'HighConfidence
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighConfidence.DefaultCellStyle = DataGridViewCellStyle19
        Me.HighConfidence.HeaderText = "High Confidence"
        Me.HighConfidence.Name = "HighConfidence"
        Me.HighConfidence.ReadOnly = True
        Me.HighConfidence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HighConfidence.Width = 70
        '
        'ModerateConfidence
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModerateConfidence.DefaultCellStyle = DataGridViewCellStyle2
        Me.ModerateConfidence.HeaderText = "Moderate Confidence"
        Me.ModerateConfidence.Name = "ModerateConfidence"
        Me.ModerateConfidence.ReadOnly = True
        Me.ModerateConfidence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ModerateConfidence.Width = 70
        '
        'LowConfidence
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowConfidence.DefaultCellStyle = DataGridViewCellStyle3
        Me.LowConfidence.HeaderText = "Low Confidence"
        Me.LowConfidence.Name = "LowConfidence"
        Me.LowConfidence.ReadOnly = True
        Me.LowConfidence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LowConfidence.Width = 70
        '
        'txtConfidenceLevel12
        '
        Me.txtConfidenceLevel12.Location = New System.Drawing.Point(119, 342)
        Me.txtConfidenceLevel12.Name = "txtConfidenceLevel12"
        Me.txtConfidenceLevel12.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel12.TabIndex = 39
        '
        'lblConfidenceLevel12
        '
        Me.lblConfidenceLevel12.AutoSize = True
        Me.lblConfidenceLevel12.Location = New System.Drawing.Point(54, 345)
        Me.lblConfidenceLevel12.Name = "lblConfidenceLevel12"
        Me.lblConfidenceLevel12.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel12.TabIndex = 38
        Me.lblConfidenceLevel12.Text = "Confidence"
        '
        'txtConfidenceLevel11
        '
        Me.txtConfidenceLevel11.Location = New System.Drawing.Point(119, 316)
        Me.txtConfidenceLevel11.Name = "txtConfidenceLevel11"
        Me.txtConfidenceLevel11.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel11.TabIndex = 37
        '
        'lblConfidenceLevel11
        '
        Me.lblConfidenceLevel11.AutoSize = True
        Me.lblConfidenceLevel11.Location = New System.Drawing.Point(54, 319)
        Me.lblConfidenceLevel11.Name = "lblConfidenceLevel11"
        Me.lblConfidenceLevel11.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel11.TabIndex = 36
        Me.lblConfidenceLevel11.Text = "Confidence"
        '
        'txtConfidenceLevel10
        '
        Me.txtConfidenceLevel10.Location = New System.Drawing.Point(119, 290)
        Me.txtConfidenceLevel10.Name = "txtConfidenceLevel10"
        Me.txtConfidenceLevel10.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel10.TabIndex = 35
        '
        'lblConfidenceLevel10
        '
        Me.lblConfidenceLevel10.AutoSize = True
        Me.lblConfidenceLevel10.Location = New System.Drawing.Point(54, 293)
        Me.lblConfidenceLevel10.Name = "lblConfidenceLevel10"
        Me.lblConfidenceLevel10.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel10.TabIndex = 34
        Me.lblConfidenceLevel10.Text = "Confidence"
        '
        'lblConfidenceLevel1
        '
        Me.lblConfidenceLevel1.AutoSize = True
        Me.lblConfidenceLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfidenceLevel1.Location = New System.Drawing.Point(6, 269)
        Me.lblConfidenceLevel1.Name = "lblConfidenceLevel1"
        Me.lblConfidenceLevel1.Size = New System.Drawing.Size(141, 13)
        Me.lblConfidenceLevel1.TabIndex = 33
        Me.lblConfidenceLevel1.Text = "Confidence Range (+/-)"
        '
        'txtChangeValue28
        '
        Me.txtChangeValue28.Location = New System.Drawing.Point(500, 232)
        Me.txtChangeValue28.Name = "txtChangeValue28"
        Me.txtChangeValue28.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue28.TabIndex = 32
        '
        'lblChangeValue28
        '
        Me.lblChangeValue28.AutoSize = True
        Me.lblChangeValue28.Location = New System.Drawing.Point(435, 235)
        Me.lblChangeValue28.Name = "lblChangeValue28"
        Me.lblChangeValue28.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue28.TabIndex = 31
        Me.lblChangeValue28.Text = "Change"
        '
        'txtChangeValue27
        '
        Me.txtChangeValue27.Location = New System.Drawing.Point(500, 206)
        Me.txtChangeValue27.Name = "txtChangeValue27"
        Me.txtChangeValue27.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue27.TabIndex = 30
        '
        'lblChangeValue27
        '
        Me.lblChangeValue27.AutoSize = True
        Me.lblChangeValue27.Location = New System.Drawing.Point(435, 209)
        Me.lblChangeValue27.Name = "lblChangeValue27"
        Me.lblChangeValue27.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue27.TabIndex = 29
        Me.lblChangeValue27.Text = "Change"
        '
        'txtConfidenceLevel22
        '
        Me.txtConfidenceLevel22.Location = New System.Drawing.Point(500, 342)
        Me.txtConfidenceLevel22.Name = "txtConfidenceLevel22"
        Me.txtConfidenceLevel22.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel22.TabIndex = 28
        '
        'lblConfidenceLevel22
        '
        Me.lblConfidenceLevel22.AutoSize = True
        Me.lblConfidenceLevel22.Location = New System.Drawing.Point(435, 345)
        Me.lblConfidenceLevel22.Name = "lblConfidenceLevel22"
        Me.lblConfidenceLevel22.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel22.TabIndex = 27
        Me.lblConfidenceLevel22.Text = "Confidence"
        '
        'txtConfidenceLevel21
        '
        Me.txtConfidenceLevel21.Location = New System.Drawing.Point(500, 316)
        Me.txtConfidenceLevel21.Name = "txtConfidenceLevel21"
        Me.txtConfidenceLevel21.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel21.TabIndex = 26
        '
        'lblConfidenceLevel21
        '
        Me.lblConfidenceLevel21.AutoSize = True
        Me.lblConfidenceLevel21.Location = New System.Drawing.Point(435, 319)
        Me.lblConfidenceLevel21.Name = "lblConfidenceLevel21"
        Me.lblConfidenceLevel21.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel21.TabIndex = 25
        Me.lblConfidenceLevel21.Text = "Confidence"
        '
        'txtConfidenceLevel20
        '
        Me.txtConfidenceLevel20.Location = New System.Drawing.Point(500, 290)
        Me.txtConfidenceLevel20.Name = "txtConfidenceLevel20"
        Me.txtConfidenceLevel20.Size = New System.Drawing.Size(38, 20)
        Me.txtConfidenceLevel20.TabIndex = 24
        '
        'lblConfidenceLevel20
        '
        Me.lblConfidenceLevel20.AutoSize = True
        Me.lblConfidenceLevel20.Location = New System.Drawing.Point(435, 293)
        Me.lblConfidenceLevel20.Name = "lblConfidenceLevel20"
        Me.lblConfidenceLevel20.Size = New System.Drawing.Size(61, 13)
        Me.lblConfidenceLevel20.TabIndex = 23
        Me.lblConfidenceLevel20.Text = "Confidence"
        '
        'lblConfidenceLevel2
        '
        Me.lblConfidenceLevel2.AutoSize = True
        Me.lblConfidenceLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfidenceLevel2.Location = New System.Drawing.Point(387, 269)
        Me.lblConfidenceLevel2.Name = "lblConfidenceLevel2"
        Me.lblConfidenceLevel2.Size = New System.Drawing.Size(141, 13)
        Me.lblConfidenceLevel2.TabIndex = 22
        Me.lblConfidenceLevel2.Text = "Confidence Range (+/-)"
        '
        'txtChangeValue26
        '
        Me.txtChangeValue26.Location = New System.Drawing.Point(500, 180)
        Me.txtChangeValue26.Name = "txtChangeValue26"
        Me.txtChangeValue26.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue26.TabIndex = 21
        '
        'lblChangeValue26
        '
        Me.lblChangeValue26.AutoSize = True
        Me.lblChangeValue26.Location = New System.Drawing.Point(435, 183)
        Me.lblChangeValue26.Name = "lblChangeValue26"
        Me.lblChangeValue26.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue26.TabIndex = 20
        Me.lblChangeValue26.Text = "Change"
        '
        'txtChangeValue25
        '
        Me.txtChangeValue25.Location = New System.Drawing.Point(500, 154)
        Me.txtChangeValue25.Name = "txtChangeValue25"
        Me.txtChangeValue25.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue25.TabIndex = 19
        '
        'lblChangeValue25
        '
        Me.lblChangeValue25.AutoSize = True
        Me.lblChangeValue25.Location = New System.Drawing.Point(435, 157)
        Me.lblChangeValue25.Name = "lblChangeValue25"
        Me.lblChangeValue25.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue25.TabIndex = 18
        Me.lblChangeValue25.Text = "Change"
        '
        'txtChangeValue24
        '
        Me.txtChangeValue24.Location = New System.Drawing.Point(500, 128)
        Me.txtChangeValue24.Name = "txtChangeValue24"
        Me.txtChangeValue24.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue24.TabIndex = 17
        '
        'lblChangeValue24
        '
        Me.lblChangeValue24.AutoSize = True
        Me.lblChangeValue24.Location = New System.Drawing.Point(435, 131)
        Me.lblChangeValue24.Name = "lblChangeValue24"
        Me.lblChangeValue24.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue24.TabIndex = 16
        Me.lblChangeValue24.Text = "Change"
        '
        'txtChangeValue23
        '
        Me.txtChangeValue23.Location = New System.Drawing.Point(500, 102)
        Me.txtChangeValue23.Name = "txtChangeValue23"
        Me.txtChangeValue23.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue23.TabIndex = 15
        '
        'lblChangeValue23
        '
        Me.lblChangeValue23.AutoSize = True
        Me.lblChangeValue23.Location = New System.Drawing.Point(435, 105)
        Me.lblChangeValue23.Name = "lblChangeValue23"
        Me.lblChangeValue23.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue23.TabIndex = 14
        Me.lblChangeValue23.Text = "Change"
        '
        'txtChangeValue22
        '
        Me.txtChangeValue22.Location = New System.Drawing.Point(500, 76)
        Me.txtChangeValue22.Name = "txtChangeValue22"
        Me.txtChangeValue22.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue22.TabIndex = 13
        '
        'lblChangeValue22
        '
        Me.lblChangeValue22.AutoSize = True
        Me.lblChangeValue22.Location = New System.Drawing.Point(435, 79)
        Me.lblChangeValue22.Name = "lblChangeValue22"
        Me.lblChangeValue22.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue22.TabIndex = 12
        Me.lblChangeValue22.Text = "Change"
        '
        'txtChangeValue21
        '
        Me.txtChangeValue21.Location = New System.Drawing.Point(500, 50)
        Me.txtChangeValue21.Name = "txtChangeValue21"
        Me.txtChangeValue21.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue21.TabIndex = 11
        '
        'lblChangeValue21
        '
        Me.lblChangeValue21.AutoSize = True
        Me.lblChangeValue21.Location = New System.Drawing.Point(435, 53)
        Me.lblChangeValue21.Name = "lblChangeValue21"
        Me.lblChangeValue21.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue21.TabIndex = 10
        Me.lblChangeValue21.Text = "Change"
        '
        'txtChangeValue20
        '
        Me.txtChangeValue20.Location = New System.Drawing.Point(500, 24)
        Me.txtChangeValue20.Name = "txtChangeValue20"
        Me.txtChangeValue20.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeValue20.TabIndex = 9
        '
        'lblChangeValue20
        '
        Me.lblChangeValue20.AutoSize = True
        Me.lblChangeValue20.Location = New System.Drawing.Point(435, 27)
        Me.lblChangeValue20.Name = "lblChangeValue20"
        Me.lblChangeValue20.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeValue20.TabIndex = 8
        Me.lblChangeValue20.Text = "Change"
        '
        'lblLevel2
        '
        Me.lblLevel2.AutoSize = True
        Me.lblLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel2.Location = New System.Drawing.Point(387, 3)
        Me.lblLevel2.Name = "lblLevel2"
        Me.lblLevel2.Size = New System.Drawing.Size(49, 13)
        Me.lblLevel2.TabIndex = 7
        Me.lblLevel2.Text = "Level 2"
        '
        'txtChangeLevel12
        '
        Me.txtChangeLevel12.Location = New System.Drawing.Point(119, 76)
        Me.txtChangeLevel12.Name = "txtChangeLevel12"
        Me.txtChangeLevel12.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeLevel12.TabIndex = 6
        '
        'lblChangeLevel12
        '
        Me.lblChangeLevel12.AutoSize = True
        Me.lblChangeLevel12.Location = New System.Drawing.Point(54, 79)
        Me.lblChangeLevel12.Name = "lblChangeLevel12"
        Me.lblChangeLevel12.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeLevel12.TabIndex = 5
        Me.lblChangeLevel12.Text = "Change"
        '
        'txtChangeLevel11
        '
        Me.txtChangeLevel11.Location = New System.Drawing.Point(119, 50)
        Me.txtChangeLevel11.Name = "txtChangeLevel11"
        Me.txtChangeLevel11.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeLevel11.TabIndex = 4
        '
        'lblChangeLevel11
        '
        Me.lblChangeLevel11.AutoSize = True
        Me.lblChangeLevel11.Location = New System.Drawing.Point(54, 53)
        Me.lblChangeLevel11.Name = "lblChangeLevel11"
        Me.lblChangeLevel11.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeLevel11.TabIndex = 3
        Me.lblChangeLevel11.Text = "Change"
        '
        'txtChangeLevel10
        '
        Me.txtChangeLevel10.Location = New System.Drawing.Point(119, 24)
        Me.txtChangeLevel10.Name = "txtChangeLevel10"
        Me.txtChangeLevel10.Size = New System.Drawing.Size(38, 20)
        Me.txtChangeLevel10.TabIndex = 2
        '
        'lblChangeLevel10
        '
        Me.lblChangeLevel10.AutoSize = True
        Me.lblChangeLevel10.Location = New System.Drawing.Point(54, 27)
        Me.lblChangeLevel10.Name = "lblChangeLevel10"
        Me.lblChangeLevel10.Size = New System.Drawing.Size(44, 13)
        Me.lblChangeLevel10.TabIndex = 1
        Me.lblChangeLevel10.Text = "Change"
        '
        'lblLevel1
        '
        Me.lblLevel1.AutoSize = True
        Me.lblLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel1.Location = New System.Drawing.Point(6, 3)
        Me.lblLevel1.Name = "lblLevel1"
        Me.lblLevel1.Size = New System.Drawing.Size(49, 13)
        Me.lblLevel1.TabIndex = 0
        Me.lblLevel1.Text = "Level 1"
        '
        'tabNetworkImport
        '
        Me.tabNetworkImport.BackColor = System.Drawing.SystemColors.Control
        Me.tabNetworkImport.Controls.Add(Me.grpImportData)
        Me.tabNetworkImport.Controls.Add(Me.grpPlaceImport)
        Me.tabNetworkImport.Controls.Add(Me.grpRTImport)
        Me.tabNetworkImport.Controls.Add(Me.grpPNImport)
        Me.tabNetworkImport.Controls.Add(Me.grpImportLink)
        Me.tabNetworkImport.Location = New System.Drawing.Point(4, 22)
        Me.tabNetworkImport.Name = "tabNetworkImport"
        Me.tabNetworkImport.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNetworkImport.Size = New System.Drawing.Size(972, 662)
        Me.tabNetworkImport.TabIndex = 7
        Me.tabNetworkImport.Text = "Network Import"
        '
        'grpImportData
        '
        Me.grpImportData.Controls.Add(Me.dgvImportData)
        Me.grpImportData.Location = New System.Drawing.Point(537, 6)
        Me.grpImportData.Name = "grpImportData"
        Me.grpImportData.Size = New System.Drawing.Size(429, 223)
        Me.grpImportData.TabIndex = 7
        Me.grpImportData.TabStop = False
        Me.grpImportData.Text = "Data"
        '
        'dgvImportData
        '
        Me.dgvImportData.AllowUserToAddRows = False
        Me.dgvImportData.AllowUserToDeleteRows = False
        Me.dgvImportData.AllowUserToResizeRows = False
        Me.dgvImportData.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvImportData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImportData.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvImportData.Location = New System.Drawing.Point(6, 16)
        Me.dgvImportData.Name = "dgvImportData"
        Me.dgvImportData.RowHeadersVisible = False
        Me.dgvImportData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvImportData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvImportData.Size = New System.Drawing.Size(417, 198)
        Me.dgvImportData.TabIndex = 46
        '
        'grpPlaceImport
        '
        Me.grpPlaceImport.Controls.Add(Me.txtImportPlaceMatchText0)
        Me.grpPlaceImport.Controls.Add(Me.lblImportPlace0)
        Me.grpPlaceImport.Controls.Add(Me.lblPlaceMatchText)
        Me.grpPlaceImport.Controls.Add(Me.txtImportPlaceFieldName0)
        Me.grpPlaceImport.Controls.Add(Me.lblPlaceFieldName)
        Me.grpPlaceImport.Location = New System.Drawing.Point(399, 423)
        Me.grpPlaceImport.Name = "grpPlaceImport"
        Me.grpPlaceImport.Size = New System.Drawing.Size(384, 182)
        Me.grpPlaceImport.TabIndex = 4
        Me.grpPlaceImport.TabStop = False
        Me.grpPlaceImport.Text = "Places"
        '
        'txtImportPlaceMatchText0
        '
        Me.txtImportPlaceMatchText0.Location = New System.Drawing.Point(288, 32)
        Me.txtImportPlaceMatchText0.Name = "txtImportPlaceMatchText0"
        Me.txtImportPlaceMatchText0.Size = New System.Drawing.Size(90, 20)
        Me.txtImportPlaceMatchText0.TabIndex = 42
        '
        'lblImportPlace0
        '
        Me.lblImportPlace0.Location = New System.Drawing.Point(6, 36)
        Me.lblImportPlace0.Name = "lblImportPlace0"
        Me.lblImportPlace0.Size = New System.Drawing.Size(143, 20)
        Me.lblImportPlace0.TabIndex = 41
        Me.lblImportPlace0.Text = "Place"
        '
        'lblPlaceMatchText
        '
        Me.lblPlaceMatchText.AutoSize = True
        Me.lblPlaceMatchText.Location = New System.Drawing.Point(285, 16)
        Me.lblPlaceMatchText.Name = "lblPlaceMatchText"
        Me.lblPlaceMatchText.Size = New System.Drawing.Size(61, 13)
        Me.lblPlaceMatchText.TabIndex = 39
        Me.lblPlaceMatchText.Text = "Match Text"
        '
        'txtImportPlaceFieldName0
        '
        Me.txtImportPlaceFieldName0.Location = New System.Drawing.Point(171, 32)
        Me.txtImportPlaceFieldName0.Name = "txtImportPlaceFieldName0"
        Me.txtImportPlaceFieldName0.Size = New System.Drawing.Size(111, 20)
        Me.txtImportPlaceFieldName0.TabIndex = 6
        '
        'lblPlaceFieldName
        '
        Me.lblPlaceFieldName.AutoSize = True
        Me.lblPlaceFieldName.Location = New System.Drawing.Point(168, 16)
        Me.lblPlaceFieldName.Name = "lblPlaceFieldName"
        Me.lblPlaceFieldName.Size = New System.Drawing.Size(57, 13)
        Me.lblPlaceFieldName.TabIndex = 1
        Me.lblPlaceFieldName.Text = "FieldName"
        '
        'grpRTImport
        '
        Me.grpRTImport.Controls.Add(Me.txtImportRTMatchText01)
        Me.grpRTImport.Controls.Add(Me.lblImportRT01)
        Me.grpRTImport.Controls.Add(Me.lblRTMatchText)
        Me.grpRTImport.Controls.Add(Me.txtImportRTFieldName01)
        Me.grpRTImport.Controls.Add(Me.lblRTFieldName)
        Me.grpRTImport.Location = New System.Drawing.Point(6, 251)
        Me.grpRTImport.Name = "grpRTImport"
        Me.grpRTImport.Size = New System.Drawing.Size(387, 324)
        Me.grpRTImport.TabIndex = 3
        Me.grpRTImport.TabStop = False
        Me.grpRTImport.Text = "Priority Routes"
        '
        'txtImportRTMatchText01
        '
        Me.txtImportRTMatchText01.Location = New System.Drawing.Point(270, 32)
        Me.txtImportRTMatchText01.Name = "txtImportRTMatchText01"
        Me.txtImportRTMatchText01.Size = New System.Drawing.Size(106, 20)
        Me.txtImportRTMatchText01.TabIndex = 42
        '
        'lblImportRT01
        '
        Me.lblImportRT01.Location = New System.Drawing.Point(6, 35)
        Me.lblImportRT01.Name = "lblImportRT01"
        Me.lblImportRT01.Size = New System.Drawing.Size(151, 20)
        Me.lblImportRT01.TabIndex = 41
        Me.lblImportRT01.Text = "Priority Route"
        '
        'lblRTMatchText
        '
        Me.lblRTMatchText.AutoSize = True
        Me.lblRTMatchText.Location = New System.Drawing.Point(267, 15)
        Me.lblRTMatchText.Name = "lblRTMatchText"
        Me.lblRTMatchText.Size = New System.Drawing.Size(61, 13)
        Me.lblRTMatchText.TabIndex = 39
        Me.lblRTMatchText.Text = "Match Text"
        '
        'txtImportRTFieldName01
        '
        Me.txtImportRTFieldName01.Location = New System.Drawing.Point(163, 32)
        Me.txtImportRTFieldName01.Name = "txtImportRTFieldName01"
        Me.txtImportRTFieldName01.Size = New System.Drawing.Size(101, 20)
        Me.txtImportRTFieldName01.TabIndex = 6
        '
        'lblRTFieldName
        '
        Me.lblRTFieldName.AutoSize = True
        Me.lblRTFieldName.Location = New System.Drawing.Point(160, 16)
        Me.lblRTFieldName.Name = "lblRTFieldName"
        Me.lblRTFieldName.Size = New System.Drawing.Size(57, 13)
        Me.lblRTFieldName.TabIndex = 1
        Me.lblRTFieldName.Text = "FieldName"
        '
        'grpPNImport
        '
        Me.grpPNImport.Controls.Add(Me.txtImportPNMatchText0)
        Me.grpPNImport.Controls.Add(Me.lblImportPN0)
        Me.grpPNImport.Controls.Add(Me.lblMatchText)
        Me.grpPNImport.Controls.Add(Me.txtImportPNFieldName0)
        Me.grpPNImport.Controls.Add(Me.lblFieldName)
        Me.grpPNImport.Location = New System.Drawing.Point(399, 251)
        Me.grpPNImport.Name = "grpPNImport"
        Me.grpPNImport.Size = New System.Drawing.Size(384, 182)
        Me.grpPNImport.TabIndex = 2
        Me.grpPNImport.TabStop = False
        Me.grpPNImport.Text = "Principal Networks"
        '
        'txtImportPNMatchText0
        '
        Me.txtImportPNMatchText0.Location = New System.Drawing.Point(288, 32)
        Me.txtImportPNMatchText0.Name = "txtImportPNMatchText0"
        Me.txtImportPNMatchText0.Size = New System.Drawing.Size(92, 20)
        Me.txtImportPNMatchText0.TabIndex = 42
        '
        'lblImportPN0
        '
        Me.lblImportPN0.Location = New System.Drawing.Point(6, 36)
        Me.lblImportPN0.Name = "lblImportPN0"
        Me.lblImportPN0.Size = New System.Drawing.Size(159, 20)
        Me.lblImportPN0.TabIndex = 41
        Me.lblImportPN0.Text = "Principal network"
        '
        'lblMatchText
        '
        Me.lblMatchText.AutoSize = True
        Me.lblMatchText.Location = New System.Drawing.Point(285, 16)
        Me.lblMatchText.Name = "lblMatchText"
        Me.lblMatchText.Size = New System.Drawing.Size(61, 13)
        Me.lblMatchText.TabIndex = 39
        Me.lblMatchText.Text = "Match Text"
        '
        'txtImportPNFieldName0
        '
        Me.txtImportPNFieldName0.Location = New System.Drawing.Point(171, 32)
        Me.txtImportPNFieldName0.Name = "txtImportPNFieldName0"
        Me.txtImportPNFieldName0.Size = New System.Drawing.Size(111, 20)
        Me.txtImportPNFieldName0.TabIndex = 6
        '
        'lblFieldName
        '
        Me.lblFieldName.AutoSize = True
        Me.lblFieldName.Location = New System.Drawing.Point(168, 16)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(57, 13)
        Me.lblFieldName.TabIndex = 1
        Me.lblFieldName.Text = "FieldName"
        '
        'grpImportLink
        '
        Me.grpImportLink.Controls.Add(Me.lblNoAssess)
        Me.grpImportLink.Controls.Add(Me.txtNoAssess)
        Me.grpImportLink.Controls.Add(Me.grpImportOptions)
        Me.grpImportLink.Controls.Add(Me.lblFieldLength)
        Me.grpImportLink.Controls.Add(Me.txtRegion2FieldLength)
        Me.grpImportLink.Controls.Add(Me.txtRegion1FieldLength)
        Me.grpImportLink.Controls.Add(Me.lblFieldName2)
        Me.grpImportLink.Controls.Add(Me.lblRoadName)
        Me.grpImportLink.Controls.Add(Me.txtRoadName)
        Me.grpImportLink.Controls.Add(Me.lblYCoordEnd)
        Me.grpImportLink.Controls.Add(Me.txtYCoordEnd)
        Me.grpImportLink.Controls.Add(Me.lblXCoordEnd)
        Me.grpImportLink.Controls.Add(Me.txtXCoordEnd)
        Me.grpImportLink.Controls.Add(Me.txtRegion2Desc)
        Me.grpImportLink.Controls.Add(Me.lblRegion2)
        Me.grpImportLink.Controls.Add(Me.txtRegion2)
        Me.grpImportLink.Controls.Add(Me.txtRegion1Desc)
        Me.grpImportLink.Controls.Add(Me.lblDescription)
        Me.grpImportLink.Controls.Add(Me.lblRegion1)
        Me.grpImportLink.Controls.Add(Me.txtRegion1)
        Me.grpImportLink.Controls.Add(Me.lblLinkIDOpp)
        Me.grpImportLink.Controls.Add(Me.txtLinkIDOpp)
        Me.grpImportLink.Controls.Add(Me.lblLinkID)
        Me.grpImportLink.Controls.Add(Me.txtLinkID)
        Me.grpImportLink.Controls.Add(Me.lblYCoordStart)
        Me.grpImportLink.Controls.Add(Me.txtYCoordStart)
        Me.grpImportLink.Controls.Add(Me.lblXCoordStart)
        Me.grpImportLink.Controls.Add(Me.txtXCoordStart)
        Me.grpImportLink.Controls.Add(Me.lblFieldName1)
        Me.grpImportLink.Location = New System.Drawing.Point(6, 6)
        Me.grpImportLink.Name = "grpImportLink"
        Me.grpImportLink.Size = New System.Drawing.Size(525, 239)
        Me.grpImportLink.TabIndex = 5
        Me.grpImportLink.TabStop = False
        Me.grpImportLink.Text = "Links"
        '
        'lblNoAssess
        '
        Me.lblNoAssess.Location = New System.Drawing.Point(6, 214)
        Me.lblNoAssess.Name = "lblNoAssess"
        Me.lblNoAssess.Size = New System.Drawing.Size(69, 20)
        Me.lblNoAssess.TabIndex = 66
        Me.lblNoAssess.Text = "No Assess"
        Me.lblNoAssess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNoAssess
        '
        Me.txtNoAssess.Location = New System.Drawing.Point(89, 214)
        Me.txtNoAssess.Name = "txtNoAssess"
        Me.txtNoAssess.Size = New System.Drawing.Size(91, 20)
        Me.txtNoAssess.TabIndex = 65
        '
        'grpImportOptions
        '
        Me.grpImportOptions.Controls.Add(Me.cboImportDefaultPedPriorityPlace)
        Me.grpImportOptions.Controls.Add(Me.lblDefaultPedPriorityPlace)
        Me.grpImportOptions.Controls.Add(Me.txtCSVPath)
        Me.grpImportOptions.Controls.Add(Me.lblCSVPath)
        Me.grpImportOptions.Controls.Add(Me.chbImportFlipYCoord)
        Me.grpImportOptions.Controls.Add(Me.txtImportMinDistBtnInter)
        Me.grpImportOptions.Controls.Add(Me.lblMinDistBtnInter)
        Me.grpImportOptions.Location = New System.Drawing.Point(223, 84)
        Me.grpImportOptions.Name = "grpImportOptions"
        Me.grpImportOptions.Size = New System.Drawing.Size(294, 130)
        Me.grpImportOptions.TabIndex = 6
        Me.grpImportOptions.TabStop = False
        Me.grpImportOptions.Text = "Options"
        '
        'cboImportDefaultPedPriorityPlace
        '
        Me.cboImportDefaultPedPriorityPlace.FormattingEnabled = True
        Me.cboImportDefaultPedPriorityPlace.Location = New System.Drawing.Point(143, 82)
        Me.cboImportDefaultPedPriorityPlace.Name = "cboImportDefaultPedPriorityPlace"
        Me.cboImportDefaultPedPriorityPlace.Size = New System.Drawing.Size(130, 21)
        Me.cboImportDefaultPedPriorityPlace.TabIndex = 6
        '
        'lblDefaultPedPriorityPlace
        '
        Me.lblDefaultPedPriorityPlace.AutoSize = True
        Me.lblDefaultPedPriorityPlace.Location = New System.Drawing.Point(11, 85)
        Me.lblDefaultPedPriorityPlace.Name = "lblDefaultPedPriorityPlace"
        Me.lblDefaultPedPriorityPlace.Size = New System.Drawing.Size(127, 13)
        Me.lblDefaultPedPriorityPlace.TabIndex = 5
        Me.lblDefaultPedPriorityPlace.Text = "Default Ped Priority Place"
        '
        'txtCSVPath
        '
        Me.txtCSVPath.Location = New System.Drawing.Point(70, 57)
        Me.txtCSVPath.Name = "txtCSVPath"
        Me.txtCSVPath.Size = New System.Drawing.Size(204, 20)
        Me.txtCSVPath.TabIndex = 4
        '
        'lblCSVPath
        '
        Me.lblCSVPath.AutoSize = True
        Me.lblCSVPath.Location = New System.Drawing.Point(11, 60)
        Me.lblCSVPath.Name = "lblCSVPath"
        Me.lblCSVPath.Size = New System.Drawing.Size(53, 13)
        Me.lblCSVPath.TabIndex = 3
        Me.lblCSVPath.Text = "CSV Path"
        '
        'chbImportFlipYCoord
        '
        Me.chbImportFlipYCoord.AutoSize = True
        Me.chbImportFlipYCoord.Location = New System.Drawing.Point(14, 40)
        Me.chbImportFlipYCoord.Name = "chbImportFlipYCoord"
        Me.chbImportFlipYCoord.Size = New System.Drawing.Size(111, 17)
        Me.chbImportFlipYCoord.TabIndex = 2
        Me.chbImportFlipYCoord.Text = "Flip Y Coordinates"
        Me.chbImportFlipYCoord.UseVisualStyleBackColor = True
        '
        'txtImportMinDistBtnInter
        '
        Me.txtImportMinDistBtnInter.Location = New System.Drawing.Point(231, 21)
        Me.txtImportMinDistBtnInter.Name = "txtImportMinDistBtnInter"
        Me.txtImportMinDistBtnInter.Size = New System.Drawing.Size(43, 20)
        Me.txtImportMinDistBtnInter.TabIndex = 1
        '
        'lblMinDistBtnInter
        '
        Me.lblMinDistBtnInter.AutoSize = True
        Me.lblMinDistBtnInter.Location = New System.Drawing.Point(11, 24)
        Me.lblMinDistBtnInter.Name = "lblMinDistBtnInter"
        Me.lblMinDistBtnInter.Size = New System.Drawing.Size(214, 13)
        Me.lblMinDistBtnInter.TabIndex = 0
        Me.lblMinDistBtnInter.Text = "Minimum distance between intersections (m)"
        '
        'lblFieldLength
        '
        Me.lblFieldLength.AutoSize = True
        Me.lblFieldLength.Location = New System.Drawing.Point(355, 17)
        Me.lblFieldLength.Name = "lblFieldLength"
        Me.lblFieldLength.Size = New System.Drawing.Size(65, 13)
        Me.lblFieldLength.TabIndex = 64
        Me.lblFieldLength.Text = "Field Length"
        '
        'txtRegion2FieldLength
        '
        Me.txtRegion2FieldLength.Location = New System.Drawing.Point(358, 58)
        Me.txtRegion2FieldLength.Name = "txtRegion2FieldLength"
        Me.txtRegion2FieldLength.Size = New System.Drawing.Size(62, 20)
        Me.txtRegion2FieldLength.TabIndex = 63
        '
        'txtRegion1FieldLength
        '
        Me.txtRegion1FieldLength.Location = New System.Drawing.Point(358, 32)
        Me.txtRegion1FieldLength.Name = "txtRegion1FieldLength"
        Me.txtRegion1FieldLength.Size = New System.Drawing.Size(62, 20)
        Me.txtRegion1FieldLength.TabIndex = 62
        '
        'lblFieldName2
        '
        Me.lblFieldName2.AutoSize = True
        Me.lblFieldName2.Location = New System.Drawing.Point(258, 16)
        Me.lblFieldName2.Name = "lblFieldName2"
        Me.lblFieldName2.Size = New System.Drawing.Size(60, 13)
        Me.lblFieldName2.TabIndex = 61
        Me.lblFieldName2.Text = "Field Name"
        '
        'lblRoadName
        '
        Me.lblRoadName.Location = New System.Drawing.Point(6, 188)
        Me.lblRoadName.Name = "lblRoadName"
        Me.lblRoadName.Size = New System.Drawing.Size(69, 20)
        Me.lblRoadName.TabIndex = 60
        Me.lblRoadName.Text = "Road Name"
        Me.lblRoadName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRoadName
        '
        Me.txtRoadName.Location = New System.Drawing.Point(89, 188)
        Me.txtRoadName.Name = "txtRoadName"
        Me.txtRoadName.Size = New System.Drawing.Size(91, 20)
        Me.txtRoadName.TabIndex = 59
        '
        'lblYCoordEnd
        '
        Me.lblYCoordEnd.Location = New System.Drawing.Point(6, 110)
        Me.lblYCoordEnd.Name = "lblYCoordEnd"
        Me.lblYCoordEnd.Size = New System.Drawing.Size(77, 20)
        Me.lblYCoordEnd.TabIndex = 58
        Me.lblYCoordEnd.Text = "End Y co-ord"
        Me.lblYCoordEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtYCoordEnd
        '
        Me.txtYCoordEnd.Location = New System.Drawing.Point(89, 110)
        Me.txtYCoordEnd.Name = "txtYCoordEnd"
        Me.txtYCoordEnd.Size = New System.Drawing.Size(91, 20)
        Me.txtYCoordEnd.TabIndex = 57
        '
        'lblXCoordEnd
        '
        Me.lblXCoordEnd.Location = New System.Drawing.Point(6, 84)
        Me.lblXCoordEnd.Name = "lblXCoordEnd"
        Me.lblXCoordEnd.Size = New System.Drawing.Size(77, 20)
        Me.lblXCoordEnd.TabIndex = 56
        Me.lblXCoordEnd.Text = "End X co-ord"
        Me.lblXCoordEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXCoordEnd
        '
        Me.txtXCoordEnd.Location = New System.Drawing.Point(89, 84)
        Me.txtXCoordEnd.Name = "txtXCoordEnd"
        Me.txtXCoordEnd.Size = New System.Drawing.Size(91, 20)
        Me.txtXCoordEnd.TabIndex = 55
        '
        'txtRegion2Desc
        '
        Me.txtRegion2Desc.Location = New System.Drawing.Point(426, 58)
        Me.txtRegion2Desc.Name = "txtRegion2Desc"
        Me.txtRegion2Desc.Size = New System.Drawing.Size(91, 20)
        Me.txtRegion2Desc.TabIndex = 54
        '
        'lblRegion2
        '
        Me.lblRegion2.Location = New System.Drawing.Point(202, 58)
        Me.lblRegion2.Name = "lblRegion2"
        Me.lblRegion2.Size = New System.Drawing.Size(49, 20)
        Me.lblRegion2.TabIndex = 53
        Me.lblRegion2.Text = "region 2"
        Me.lblRegion2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegion2
        '
        Me.txtRegion2.Location = New System.Drawing.Point(261, 58)
        Me.txtRegion2.Name = "txtRegion2"
        Me.txtRegion2.Size = New System.Drawing.Size(91, 20)
        Me.txtRegion2.TabIndex = 52
        '
        'txtRegion1Desc
        '
        Me.txtRegion1Desc.Location = New System.Drawing.Point(426, 32)
        Me.txtRegion1Desc.Name = "txtRegion1Desc"
        Me.txtRegion1Desc.Size = New System.Drawing.Size(91, 20)
        Me.txtRegion1Desc.TabIndex = 51
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(423, 17)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 50
        Me.lblDescription.Text = "Description"
        '
        'lblRegion1
        '
        Me.lblRegion1.Location = New System.Drawing.Point(202, 32)
        Me.lblRegion1.Name = "lblRegion1"
        Me.lblRegion1.Size = New System.Drawing.Size(49, 20)
        Me.lblRegion1.TabIndex = 49
        Me.lblRegion1.Text = "region 1"
        Me.lblRegion1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegion1
        '
        Me.txtRegion1.Location = New System.Drawing.Point(261, 32)
        Me.txtRegion1.Name = "txtRegion1"
        Me.txtRegion1.Size = New System.Drawing.Size(91, 20)
        Me.txtRegion1.TabIndex = 48
        '
        'lblLinkIDOpp
        '
        Me.lblLinkIDOpp.Location = New System.Drawing.Point(6, 162)
        Me.lblLinkIDOpp.Name = "lblLinkIDOpp"
        Me.lblLinkIDOpp.Size = New System.Drawing.Size(69, 20)
        Me.lblLinkIDOpp.TabIndex = 47
        Me.lblLinkIDOpp.Text = "Link ID (opp)"
        Me.lblLinkIDOpp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLinkIDOpp
        '
        Me.txtLinkIDOpp.Location = New System.Drawing.Point(89, 162)
        Me.txtLinkIDOpp.Name = "txtLinkIDOpp"
        Me.txtLinkIDOpp.Size = New System.Drawing.Size(91, 20)
        Me.txtLinkIDOpp.TabIndex = 46
        '
        'lblLinkID
        '
        Me.lblLinkID.Location = New System.Drawing.Point(6, 136)
        Me.lblLinkID.Name = "lblLinkID"
        Me.lblLinkID.Size = New System.Drawing.Size(69, 20)
        Me.lblLinkID.TabIndex = 45
        Me.lblLinkID.Text = "Link ID"
        Me.lblLinkID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLinkID
        '
        Me.txtLinkID.Location = New System.Drawing.Point(89, 136)
        Me.txtLinkID.Name = "txtLinkID"
        Me.txtLinkID.Size = New System.Drawing.Size(91, 20)
        Me.txtLinkID.TabIndex = 44
        '
        'lblYCoordStart
        '
        Me.lblYCoordStart.Location = New System.Drawing.Point(6, 58)
        Me.lblYCoordStart.Name = "lblYCoordStart"
        Me.lblYCoordStart.Size = New System.Drawing.Size(77, 20)
        Me.lblYCoordStart.TabIndex = 43
        Me.lblYCoordStart.Text = "Start Y co-ord"
        Me.lblYCoordStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtYCoordStart
        '
        Me.txtYCoordStart.Location = New System.Drawing.Point(89, 58)
        Me.txtYCoordStart.Name = "txtYCoordStart"
        Me.txtYCoordStart.Size = New System.Drawing.Size(91, 20)
        Me.txtYCoordStart.TabIndex = 42
        '
        'lblXCoordStart
        '
        Me.lblXCoordStart.Location = New System.Drawing.Point(6, 32)
        Me.lblXCoordStart.Name = "lblXCoordStart"
        Me.lblXCoordStart.Size = New System.Drawing.Size(77, 20)
        Me.lblXCoordStart.TabIndex = 41
        Me.lblXCoordStart.Text = "Start X co-ord"
        Me.lblXCoordStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXCoordStart
        '
        Me.txtXCoordStart.Location = New System.Drawing.Point(89, 32)
        Me.txtXCoordStart.Name = "txtXCoordStart"
        Me.txtXCoordStart.Size = New System.Drawing.Size(91, 20)
        Me.txtXCoordStart.TabIndex = 6
        '
        'lblFieldName1
        '
        Me.lblFieldName1.AutoSize = True
        Me.lblFieldName1.Location = New System.Drawing.Point(86, 16)
        Me.lblFieldName1.Name = "lblFieldName1"
        Me.lblFieldName1.Size = New System.Drawing.Size(60, 13)
        Me.lblFieldName1.TabIndex = 1
        Me.lblFieldName1.Text = "Field Name"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(986, 26)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(118, 51)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save Configuration Defaults to NFAconfig.txt File"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cmsNetworkMenu
        '
        Me.cmsNetworkMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyImageToClipboard})
        Me.cmsNetworkMenu.Name = "ContextMenuStrip1"
        Me.cmsNetworkMenu.Size = New System.Drawing.Size(208, 26)
        '
        'mnuCopyImageToClipboard
        '
        Me.mnuCopyImageToClipboard.Name = "mnuCopyImageToClipboard"
        Me.mnuCopyImageToClipboard.Size = New System.Drawing.Size(207, 22)
        Me.mnuCopyImageToClipboard.Text = "Copy Image to Clipboard"
        '
        'btnUpdateCurrent
        '
        Me.btnUpdateCurrent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateCurrent.Location = New System.Drawing.Point(986, 90)
        Me.btnUpdateCurrent.Name = "btnUpdateCurrent"
        Me.btnUpdateCurrent.Size = New System.Drawing.Size(118, 60)
        Me.btnUpdateCurrent.TabIndex = 3
        Me.btnUpdateCurrent.Text = "Update current configuration with defaults from CALNETIXConfig.txt"
        Me.btnUpdateCurrent.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(1047, 664)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 24)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tabExport
        '
        Me.tabExport.Controls.Add(Me.btnExport)
        Me.tabExport.Controls.Add(Me.lsbExport)
        Me.tabExport.Location = New System.Drawing.Point(4, 22)
        Me.tabExport.Name = "tabExport"
        Me.tabExport.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExport.Size = New System.Drawing.Size(972, 662)
        Me.tabExport.TabIndex = 8
        Me.tabExport.Text = "Export"
        Me.tabExport.UseVisualStyleBackColor = True
        '
        'lsbExport
        '
        Me.lsbExport.FormattingEnabled = True
        Me.lsbExport.Items.AddRange(New Object() {"Base Case Operating Gap by Link Key, Period, Mode "})
        Me.lsbExport.Location = New System.Drawing.Point(6, 6)
        Me.lsbExport.Name = "lsbExport"
        Me.lsbExport.Size = New System.Drawing.Size(370, 108)
        Me.lsbExport.TabIndex = 0
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(288, 129)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(88, 27)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "Export to CSV"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1116, 691)
        Me.Controls.Add(Me.tabTools)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUpdateCurrent)
        Me.Controls.Add(Me.btnSave)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Configuration Options"
        Me.tabTools.ResumeLayout(False)
        Me.tabAudit.ResumeLayout(False)
        Me.tabAudit.PerformLayout()
        Me.tabDescriptors.ResumeLayout(False)
        Me.grpPeriods.ResumeLayout(False)
        Me.grpPeriods.PerformLayout()
        Me.grpModes.ResumeLayout(False)
        Me.grpModes.PerformLayout()
        CType(Me.picMode0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPriorityRoutes.ResumeLayout(False)
        Me.grpPriorityRoutes.PerformLayout()
        Me.grpPlaces.ResumeLayout(False)
        Me.grpPlaces.PerformLayout()
        Me.grpPN.ResumeLayout(False)
        Me.grpPN.PerformLayout()
        Me.tabWeightings.ResumeLayout(False)
        Me.tabWeightings.PerformLayout()
        Me.tabPriorities.ResumeLayout(False)
        Me.tabPriorities.PerformLayout()
        CType(Me.dgvPriorities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabREF.ResumeLayout(False)
        Me.tabREF.PerformLayout()
        Me.tabThruPut.ResumeLayout(False)
        Me.tabThruPut.PerformLayout()
        Me.tabChangeValues.ResumeLayout(False)
        Me.tabChangeValues.PerformLayout()
        CType(Me.dgvLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNetworkImport.ResumeLayout(False)
        Me.grpImportData.ResumeLayout(False)
        CType(Me.dgvImportData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPlaceImport.ResumeLayout(False)
        Me.grpPlaceImport.PerformLayout()
        Me.grpRTImport.ResumeLayout(False)
        Me.grpRTImport.PerformLayout()
        Me.grpPNImport.ResumeLayout(False)
        Me.grpPNImport.PerformLayout()
        Me.grpImportLink.ResumeLayout(False)
        Me.grpImportLink.PerformLayout()
        Me.grpImportOptions.ResumeLayout(False)
        Me.grpImportOptions.PerformLayout()
        Me.cmsNetworkMenu.ResumeLayout(False)
        Me.tabExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
