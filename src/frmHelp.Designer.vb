<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lsbHelpSections As System.Windows.Forms.ListBox
	Public WithEvents lsbHelpTopics As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lsbHelpSections = New System.Windows.Forms.ListBox
        Me.lsbHelpTopics = New System.Windows.Forms.ListBox
        Me.richtxtHelp = New System.Windows.Forms.RichTextBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lsbHelpSections
        '
        Me.lsbHelpSections.BackColor = System.Drawing.Color.Silver
        Me.lsbHelpSections.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsbHelpSections.ForeColor = System.Drawing.Color.Black
        Me.lsbHelpSections.Location = New System.Drawing.Point(0, 40)
        Me.lsbHelpSections.Name = "lsbHelpSections"
        Me.lsbHelpSections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsbHelpSections.Size = New System.Drawing.Size(121, 576)
        Me.lsbHelpSections.TabIndex = 2
        '
        'lsbHelpTopics
        '
        Me.lsbHelpTopics.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lsbHelpTopics.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsbHelpTopics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsbHelpTopics.Location = New System.Drawing.Point(120, 40)
        Me.lsbHelpTopics.Name = "lsbHelpTopics"
        Me.lsbHelpTopics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsbHelpTopics.Size = New System.Drawing.Size(168, 576)
        Me.lsbHelpTopics.TabIndex = 1
        '
        'richtxtHelp
        '
        Me.richtxtHelp.BackColor = System.Drawing.SystemColors.Window
        Me.richtxtHelp.Location = New System.Drawing.Point(285, 40)
        Me.richtxtHelp.Name = "richtxtHelp"
        Me.richtxtHelp.ReadOnly = True
        Me.richtxtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.richtxtHelp.Size = New System.Drawing.Size(451, 576)
        Me.richtxtHelp.TabIndex = 3
        Me.richtxtHelp.Text = ""
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(12, 11)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(179, 20)
        Me.txtSearch.TabIndex = 4
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(197, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(82, 21)
        Me.btnSearch.TabIndex = 5
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(285, 10)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(100, 21)
        Me.btnReset.TabIndex = 6
        Me.btnReset.Text = "Clear search"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(735, 618)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.richtxtHelp)
        Me.Controls.Add(Me.lsbHelpSections)
        Me.Controls.Add(Me.lsbHelpTopics)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CALNETIX Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents richtxtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
#End Region 
End Class
