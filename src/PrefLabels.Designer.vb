<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrefLabels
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrefLabels))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.TxtLines = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.OptCentre = New System.Windows.Forms.RadioButton
		Me.OptRight = New System.Windows.Forms.RadioButton
		Me.OptLeft = New System.Windows.Forms.RadioButton
		Me.TxtSpacerWidth = New System.Windows.Forms.TextBox
		Me.TxtNameFont = New System.Windows.Forms.TextBox
		Me.TxtLblColWidth = New System.Windows.Forms.TextBox
		Me.TxtLblRowHeight = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.BottomBox = New System.Windows.Forms.GroupBox
		Me.CmdHelp = New System.Windows.Forms.Button
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.BottomBox.SuspendLayout()
		Me.SuspendLayout()
		' 
		'Frame1
		' 
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.TxtLines)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.OptCentre)
		Me.Frame1.Controls.Add(Me.OptRight)
		Me.Frame1.Controls.Add(Me.OptLeft)
		Me.Frame1.Controls.Add(Me.TxtSpacerWidth)
		Me.Frame1.Controls.Add(Me.TxtNameFont)
		Me.Frame1.Controls.Add(Me.TxtLblColWidth)
		Me.Frame1.Controls.Add(Me.TxtLblRowHeight)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(39, 28)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(414, 327)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		' 
		'TxtLines
		' 
		Me.TxtLines.AcceptsReturn = True
		Me.TxtLines.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLines.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLines.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLines.Location = New System.Drawing.Point(232, 167)
		Me.TxtLines.MaxLength = 0
		Me.TxtLines.Name = "TxtLines"
		Me.TxtLines.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLines.Size = New System.Drawing.Size(43, 21)
		Me.TxtLines.TabIndex = 10
		' 
		'Label7
		' 
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(44, 168)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(125, 20)
		Me.Label7.TabIndex = 22
		Me.Label7.Text = "Lines per Label"
		' 
		'OptCentre
		' 
		Me.OptCentre.BackColor = System.Drawing.SystemColors.Control
		Me.OptCentre.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptCentre.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptCentre.Location = New System.Drawing.Point(232, 22)
		Me.OptCentre.Name = "OptCentre"
		Me.OptCentre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptCentre.Size = New System.Drawing.Size(70, 22)
		Me.OptCentre.TabIndex = 21
		Me.OptCentre.TabStop = True
		Me.OptCentre.Text = "Centre"
		Me.OptCentre.UseVisualStyleBackColor = False
		' 
		'OptRight
		' 
		Me.OptRight.BackColor = System.Drawing.SystemColors.Control
		Me.OptRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptRight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptRight.Location = New System.Drawing.Point(308, 22)
		Me.OptRight.Name = "OptRight"
		Me.OptRight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptRight.Size = New System.Drawing.Size(62, 22)
		Me.OptRight.TabIndex = 20
		Me.OptRight.TabStop = True
		Me.OptRight.Text = "Right"
		Me.OptRight.UseVisualStyleBackColor = False
		' 
		'OptLeft
		' 
		Me.OptLeft.BackColor = System.Drawing.SystemColors.Control
		Me.OptLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptLeft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptLeft.Location = New System.Drawing.Point(164, 21)
		Me.OptLeft.Name = "OptLeft"
		Me.OptLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptLeft.Size = New System.Drawing.Size(53, 24)
		Me.OptLeft.TabIndex = 19
		Me.OptLeft.TabStop = True
		Me.OptLeft.Text = "Left"
		Me.OptLeft.UseVisualStyleBackColor = False
		' 
		'TxtSpacerWidth
		' 
		Me.TxtSpacerWidth.AcceptsReturn = True
		Me.TxtSpacerWidth.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSpacerWidth.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSpacerWidth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSpacerWidth.Location = New System.Drawing.Point(232, 132)
		Me.TxtSpacerWidth.MaxLength = 0
		Me.TxtSpacerWidth.Name = "TxtSpacerWidth"
		Me.TxtSpacerWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSpacerWidth.Size = New System.Drawing.Size(43, 21)
		Me.TxtSpacerWidth.TabIndex = 8
		' 
		'TxtNameFont
		' 
		Me.TxtNameFont.AcceptsReturn = True
		Me.TxtNameFont.BackColor = System.Drawing.SystemColors.Window
		Me.TxtNameFont.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtNameFont.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtNameFont.Location = New System.Drawing.Point(232, 203)
		Me.TxtNameFont.MaxLength = 0
		Me.TxtNameFont.Name = "TxtNameFont"
		Me.TxtNameFont.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtNameFont.Size = New System.Drawing.Size(43, 21)
		Me.TxtNameFont.TabIndex = 12
		' 
		'TxtLblColWidth
		' 
		Me.TxtLblColWidth.AcceptsReturn = True
		Me.TxtLblColWidth.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLblColWidth.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLblColWidth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLblColWidth.Location = New System.Drawing.Point(232, 97)
		Me.TxtLblColWidth.MaxLength = 0
		Me.TxtLblColWidth.Name = "TxtLblColWidth"
		Me.TxtLblColWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLblColWidth.Size = New System.Drawing.Size(43, 21)
		Me.TxtLblColWidth.TabIndex = 7
		' 
		'TxtLblRowHeight
		' 
		Me.TxtLblRowHeight.AcceptsReturn = True
		Me.TxtLblRowHeight.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLblRowHeight.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLblRowHeight.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLblRowHeight.Location = New System.Drawing.Point(232, 61)
		Me.TxtLblRowHeight.MaxLength = 0
		Me.TxtLblRowHeight.Name = "TxtLblRowHeight"
		Me.TxtLblRowHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLblRowHeight.Size = New System.Drawing.Size(43, 21)
		Me.TxtLblRowHeight.TabIndex = 6
		' 
		'Label9
		' 
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(44, 26)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(125, 20)
		Me.Label9.TabIndex = 18
		Me.Label9.Text = "Text Alignment"
		' 
		'Label6
		' 
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(45, 132)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(152, 20)
		Me.Label6.TabIndex = 15
		Me.Label6.Text = "Spacer Width (*)"
		' 
		'Label4
		' 
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(59, 271)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(275, 20)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "The Spacer column separates Label columns"
		' 
		'Label3
		' 
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(44, 251)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(71, 20)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "(*) Note:"
		' 
		'Label8
		' 
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(44, 203)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(152, 20)
		Me.Label8.TabIndex = 9
		Me.Label8.Text = "Font Size"
		' 
		'Label2
		' 
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(45, 98)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(125, 20)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Column Width (*)"
		' 
		'Label1
		' 
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(45, 61)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(125, 20)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Row Height (*)"
		' 
		'BottomBox
		' 
		Me.BottomBox.BackColor = System.Drawing.SystemColors.Control
		Me.BottomBox.Controls.Add(Me.CmdHelp)
		Me.BottomBox.Controls.Add(Me.Exit_Renamed)
		Me.BottomBox.Controls.Add(Me.Command1)
		Me.BottomBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BottomBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BottomBox.Location = New System.Drawing.Point(39, 376)
		Me.BottomBox.Name = "BottomBox"
		Me.BottomBox.Padding = New System.Windows.Forms.Padding(0)
		Me.BottomBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BottomBox.Size = New System.Drawing.Size(414, 72)
		Me.BottomBox.TabIndex = 4
		Me.BottomBox.TabStop = False
		' 
		'CmdHelp
		' 
		Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdHelp.Location = New System.Drawing.Point(164, 27)
		Me.CmdHelp.Name = "CmdHelp"
		Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdHelp.Size = New System.Drawing.Size(83, 28)
		Me.CmdHelp.TabIndex = 3
		Me.CmdHelp.Text = "Help"
		Me.CmdHelp.UseVisualStyleBackColor = False
		' 
		'Exit_Renamed
		' 
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(308, 27)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(83, 28)
		Me.Exit_Renamed.TabIndex = 2
		Me.Exit_Renamed.Text = "OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
		' 
		'Command1
		' 
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(32, 27)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(83, 28)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		' 
		'Label5
		' 
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(59, 291)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(312, 20)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Values are in Excel Units, use decimals if necessary"
		' 
		'PrefLabels
		' 
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(493, 477)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.BottomBox)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PrefLabels"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Label Details"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.BottomBox.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptCentre As System.Windows.Forms.RadioButton
	Public WithEvents OptRight As System.Windows.Forms.RadioButton
	Public WithEvents OptLeft As System.Windows.Forms.RadioButton
	Public WithEvents TxtSpacerWidth As System.Windows.Forms.TextBox
	Public WithEvents TxtNameFont As System.Windows.Forms.TextBox
	Public WithEvents TxtLblColWidth As System.Windows.Forms.TextBox
	Public WithEvents TxtLblRowHeight As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents BottomBox As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents TxtLines As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents CmdHelp As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
#End Region 
End Class
