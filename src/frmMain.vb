' Holds the state of the main window. It is a Form subclass that declares the picture boxes,
' scroll bars, toolbar buttons, context-menu items, file dialogs, grid, checked lists and numeric
' inputs it shows, plus a few private values: two points, a check flag and the last tooltip text.
' Every control field is Friend and WithEvents, so code in the assembly can reach it and any
' method of the class can handle its events with a Handles clause. Nothing here creates a control,
' so each field stays Nothing until it is assigned.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Math
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' An IContainer gathers components so that disposing the container disposes each of them. It
	''' is Nothing until something assigns it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	Friend WithEvents picMain As System.Windows.Forms.PictureBox
	Friend WithEvents grpIntersection As System.Windows.Forms.GroupBox
	Friend WithEvents lblIntersectionID As System.Windows.Forms.Label
	Friend WithEvents txtIntersectionID As System.Windows.Forms.TextBox
	Friend WithEvents grpLink As System.Windows.Forms.GroupBox
	Friend WithEvents lblLinkID As System.Windows.Forms.Label
	Friend WithEvents txtLinkID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' In a CheckedListBox, ItemCheck is raised before CheckedItems reflects the change. A handler
    ''' must therefore read the new state from the event arguments, not from the list.
    ''' </summary>
    Friend WithEvents clbPlace As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbPrincipalNetwork As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbPriorityRoutesB As System.Windows.Forms.CheckedListBox
	Friend WithEvents lblSize As System.Windows.Forms.Label
	Friend WithEvents grpFeature As System.Windows.Forms.GroupBox
	Friend WithEvents lblFeatureID As System.Windows.Forms.Label
	Friend WithEvents txtFeatureID As System.Windows.Forms.TextBox
	''' <summary>
	''' These are standalone scroll bars rather than a scrolling panel, so moving them shifts
	''' nothing on screen by itself. Whatever handles their events must apply Value as an offset to
	''' the drawing.
	''' </summary>
	Friend WithEvents hsbMain As System.Windows.Forms.HScrollBar
	Friend WithEvents vsbMain As System.Windows.Forms.VScrollBar
	''' <summary>
	''' Both dialogs only return a chosen file name. Reading or writing the file is left to the
	''' caller, and a cancelled dialog returns DialogResult.Cancel.
	''' </summary>
	Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
	Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
	Friend WithEvents dgvEdit As System.Windows.Forms.DataGridView
	Friend WithEvents picSummary As System.Windows.Forms.PictureBox
    Friend WithEvents picLegend As System.Windows.Forms.PictureBox
	''' <summary>
	''' This is a second SaveFileDialog instance, so its Filter, FileName and last folder are kept
	''' apart from those of dlgSaveFile.
	''' </summary>
	Friend WithEvents dlgSaveBitmap As System.Windows.Forms.SaveFileDialog
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents tlsbtnNew As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnOpen As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnSave As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnReport As System.Windows.Forms.ToolStripButton
	Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tlsbtnOptions As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnModify As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnAssessment As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmsNetworkMenu As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnuAddIntersection As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuAddLink As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuAddFeature As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDeleteObject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomOut As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuZoomIn As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuRecentreNetwork As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents picTotal As System.Windows.Forms.PictureBox
	Friend WithEvents mnuAddMinorIntersection As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tlslblPeriod As System.Windows.Forms.ToolStripLabel
	Friend WithEvents tlslblLevel As System.Windows.Forms.ToolStripLabel
	Friend WithEvents tlsbtnLevel1 As System.Windows.Forms.ToolStripButton
	Friend WithEvents tlsbtnLevel2 As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. Using it as a pen width or a pixel size needs an explicit
    ''' conversion, such as CSng or CInt.
    ''' </summary>
    Friend WithEvents numDiameter As System.Windows.Forms.NumericUpDown
    Friend WithEvents tlscboPeriod As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents chbUseBgdShading As System.Windows.Forms.CheckBox
    Friend WithEvents numLinkSelectorLineWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLinkSelectorLineWidth As System.Windows.Forms.Label
    ''' <summary>
    ''' Eight arrow-location boxes are declared, numbered 1 to 4 and 6 to 9, with no chbArrowLoc5.
    ''' </summary>
    Friend WithEvents chbArrowLoc9 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc8 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc7 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc6 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc4 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc3 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc2 As System.Windows.Forms.CheckBox
    Friend WithEvents chbArrowLoc1 As System.Windows.Forms.CheckBox
    Friend WithEvents mnuBringToFront As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendToBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyFeature As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPeriodHide As System.Windows.Forms.Label
    Friend WithEvents clbPeriodHide As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    Friend WithEvents btnPrevPage As System.Windows.Forms.Button
    Friend WithEvents cboRelLOS5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblRelLOS5 As System.Windows.Forms.Label
    Friend WithEvents cboUnsatisfactoryLOS As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnsatisfactoryLOS As System.Windows.Forms.Label
    Friend WithEvents lblRPF5 As System.Windows.Forms.Label
    Friend WithEvents lblRPF As System.Windows.Forms.Label
    Friend WithEvents tlsbtnThruputView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents chbIncludeMSF As System.Windows.Forms.CheckBox
    Friend WithEvents chbIncludeRPF As System.Windows.Forms.CheckBox
    Friend WithEvents tlsbtnOperations As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsbtnLiveability As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A SplitContainer holds two panels, Panel1 and Panel2. Controls placed in a panel move and
    ''' resize with the splitter.
    ''' </summary>
    Friend WithEvents spcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents chbLinkNoAssess1 As System.Windows.Forms.CheckBox
    Friend WithEvents chbLinkNoAssess0 As System.Windows.Forms.CheckBox
#End Region

    ''' <summary>
    ''' Point is a structure, so a location read before it is assigned is (0, 0) rather than
    ''' Nothing. For example, a rectangle from an unset RectStartloc to (40, 30) would span 40 by 30
    ''' from the origin.
    ''' </summary>
    Private SelectedLoc As Point
    Private RectStartloc As Point
    ''' <summary>
    ''' This flag is Public, so code outside this form can read and change it. It is True from
    ''' construction (so handlers fired by InitializeComponent skip) until frmMain_Load ends;
    ''' UpdateLayout also sets it while it refills controls.
    ''' </summary>
    Public formLoading As Boolean = True
    ''' <summary>
    ''' Without an initializer this Boolean starts False, unlike formLoading, which starts True.
    ''' </summary>
    Private skip_Check As Boolean
    ''' <summary>
    ''' The last text shown in frmToolTip, so the same text is not shown twice.
    ''' </summary>
    Private sLastToolTip As String = ""
    ''' <summary>
    ''' These two fields are typed as clsReverseUpDown, so only the members that type exposes can be
    ''' used through them. Being WithEvents, they can still have events handled here like the
    ''' designer controls.
    ''' </summary>
    Friend WithEvents numIDDisplayOffsetYInter As clsReverseUpDown
    Friend WithEvents numIDDisplayOffsetY As clsReverseUpDown

End Class
