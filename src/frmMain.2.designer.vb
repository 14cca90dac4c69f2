Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlscboOption As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblRouteTypes As System.Windows.Forms.Label
    Friend WithEvents lblPrincipalNetworks As System.Windows.Forms.Label
    Friend WithEvents lblActivityCentres As System.Windows.Forms.Label
    Friend WithEvents lblIDDisplayOffset As System.Windows.Forms.Label
    Friend WithEvents lblIDDisplayOffsetInter As System.Windows.Forms.Label
    Friend WithEvents tlsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents chbSumApproaches As System.Windows.Forms.CheckBox
    Friend WithEvents imglstModes As System.Windows.Forms.ImageList
    Friend WithEvents chbShowIcons As System.Windows.Forms.CheckBox
    Friend WithEvents clbPriorityRoutesA As System.Windows.Forms.CheckedListBox
    Friend WithEvents numIDDisplayOffsetX As System.Windows.Forms.NumericUpDown
    Friend WithEvents numIDDisplayOffsetXInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents chbIgnoreThruLinkRPF As System.Windows.Forms.CheckBox
    Friend WithEvents chbFeatureFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents chbIDVerticalInter As System.Windows.Forms.CheckBox
    Friend WithEvents chbIDVerticalLink As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chbFeatureWrapText As System.Windows.Forms.CheckBox
    Friend WithEvents chbInterFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents chbLinkFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents mnuSplitLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCropNetworkToViewArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomOutBig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomInBig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chbSumModes As System.Windows.Forms.CheckBox
    Friend WithEvents tlsBtnNewSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFeatureFontSize As System.Windows.Forms.Label
    Friend WithEvents cboFeatureFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterFontSize As System.Windows.Forms.Label
    Friend WithEvents cboInterFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblLinkFontSize As System.Windows.Forms.Label
    Friend WithEvents cboLinkFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents mnuCropNetworkToRectangle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chbGraphicSync As System.Windows.Forms.CheckBox
    Friend WithEvents numGraphicZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents picGraphic As System.Windows.Forms.PictureBox
    Friend WithEvents numTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTransparency As System.Windows.Forms.Label
    Friend WithEvents mnuDeleteNetworkInRectangle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabLegendDisplay As System.Windows.Forms.TabControl
    Friend WithEvents tabLegend As System.Windows.Forms.TabPage
    Friend WithEvents tabDisplay As System.Windows.Forms.TabPage
    Friend WithEvents mnuUndoLastChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chbFeatureCentreText As System.Windows.Forms.CheckBox
    Friend WithEvents tlsbtnCopyAssessments As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnGaps As System.Windows.Forms.ToolStripButton
    Friend WithEvents chbInterUnderlineText As System.Windows.Forms.CheckBox

End Class
