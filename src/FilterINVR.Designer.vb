<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterINVR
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
	Public WithEvents LblStopDate As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents LstMembers As System.Windows.Forms.CheckedListBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptINV As System.Windows.Forms.RadioButton
	Public WithEvents OptORD As System.Windows.Forms.RadioButton
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterINVR))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Frame3 = New System.Windows.Forms.GroupBox()
Me.LblStopDate = New System.Windows.Forms.Label()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.Frame1 = New System.Windows.Forms.GroupBox()
Me.LstMembers = New System.Windows.Forms.CheckedListBox()
Me.Frame8 = New System.Windows.Forms.GroupBox()
Me.OptINV = New System.Windows.Forms.RadioButton()
Me.OptORD = New System.Windows.Forms.RadioButton()
Me.Frame2 = New System.Windows.Forms.GroupBox()
Me.Exit_Renamed = New System.Windows.Forms.Button()
Me.Command1 = New System.Windows.Forms.Button()
Me.Frame3.SuspendLayout()
Me.Frame1.SuspendLayout()
Me.Frame8.SuspendLayout()
Me.Frame2.SuspendLayout()
Me.SuspendLayout()
'
'Frame3
'
Me.Frame3.BackColor = System.Drawing.SystemColors.Control
Me.Frame3.Controls.Add(Me.LblStopDate)
Me.Frame3.Controls.Add(Me.Label3)
Me.Frame3.Controls.Add(Me.Label2)
Me.Frame3.Controls.Add(Me.Label1)
Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame3.Location = New System.Drawing.Point(285, 18)
Me.Frame3.Name = "Frame3"
Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame3.Size = New System.Drawing.Size(251, 108)
Me.Frame3.TabIndex = 8
Me.Frame3.TabStop = False
Me.Frame3.Text = "Creating Invoices"
'
'LblStopDate
'
Me.LblStopDate.BackColor = System.Drawing.SystemColors.Control
Me.LblStopDate.Cursor = System.Windows.Forms.Cursors.Default
Me.LblStopDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.LblStopDate.ForeColor = System.Drawing.Color.Blue
Me.LblStopDate.Location = New System.Drawing.Point(130, 69)
Me.LblStopDate.Name = "LblStopDate"
Me.LblStopDate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.LblStopDate.Size = New System.Drawing.Size(96, 19)
Me.LblStopDate.TabIndex = 12
Me.LblStopDate.Text = "Month"
'
'Label3
'
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(44, 69)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(91, 19)
Me.Label3.TabIndex = 11
Me.Label3.Text = "on or before"
'
'Label2
'
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(44, 52)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(182, 19)
Me.Label2.TabIndex = 10
Me.Label2.Text = "the next renewal date is"
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(18, 26)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(217, 19)
Me.Label1.TabIndex = 9
Me.Label1.Text = "A renewal invoice will be created if:"
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.LstMembers)
Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(52, 138)
Me.Frame1.Name = "Frame1"
Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(484, 260)
Me.Frame1.TabIndex = 6
Me.Frame1.TabStop = False
Me.Frame1.Text = "Member Selection"
'
'LstMembers
'
Me.LstMembers.BackColor = System.Drawing.SystemColors.Window
Me.LstMembers.CheckOnClick = True
Me.LstMembers.Cursor = System.Windows.Forms.Cursors.Default
Me.LstMembers.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.LstMembers.ForeColor = System.Drawing.SystemColors.WindowText
Me.LstMembers.Location = New System.Drawing.Point(112, 35)
Me.LstMembers.Name = "LstMembers"
Me.LstMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.LstMembers.Size = New System.Drawing.Size(267, 174)
Me.LstMembers.Sorted = True
Me.LstMembers.TabIndex = 7
'
'Frame8
'
Me.Frame8.BackColor = System.Drawing.SystemColors.Control
Me.Frame8.Controls.Add(Me.OptINV)
Me.Frame8.Controls.Add(Me.OptORD)
Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame8.Location = New System.Drawing.Point(52, 18)
Me.Frame8.Name = "Frame8"
Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame8.Size = New System.Drawing.Size(191, 108)
Me.Frame8.TabIndex = 3
Me.Frame8.TabStop = False
Me.Frame8.Text = "Invoice Type"
'
'OptINV
'
Me.OptINV.BackColor = System.Drawing.SystemColors.Control
Me.OptINV.Cursor = System.Windows.Forms.Cursors.Default
Me.OptINV.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.OptINV.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptINV.Location = New System.Drawing.Point(46, 27)
Me.OptINV.Name = "OptINV"
Me.OptINV.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptINV.Size = New System.Drawing.Size(108, 19)
Me.OptINV.TabIndex = 5
Me.OptINV.TabStop = True
Me.OptINV.Text = "Invoices"
Me.OptINV.UseVisualStyleBackColor = False
'
'OptORD
'
Me.OptORD.BackColor = System.Drawing.SystemColors.Control
Me.OptORD.Cursor = System.Windows.Forms.Cursors.Default
Me.OptORD.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.OptORD.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptORD.Location = New System.Drawing.Point(46, 62)
Me.OptORD.Name = "OptORD"
Me.OptORD.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptORD.Size = New System.Drawing.Size(125, 19)
Me.OptORD.TabIndex = 4
Me.OptORD.TabStop = True
Me.OptORD.Text = "Orders"
Me.OptORD.UseVisualStyleBackColor = False
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.Exit_Renamed)
Me.Frame2.Controls.Add(Me.Command1)
Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(52, 414)
Me.Frame2.Name = "Frame2"
Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(484, 72)
Me.Frame2.TabIndex = 0
Me.Frame2.TabStop = False
'
'Exit_Renamed
'
Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
Me.Exit_Renamed.Location = New System.Drawing.Point(328, 26)
Me.Exit_Renamed.Name = "Exit_Renamed"
Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
Me.Exit_Renamed.TabIndex = 2
Me.Exit_Renamed.Text = "&OK"
Me.Exit_Renamed.UseVisualStyleBackColor = False
'
'Command1
'
Me.Command1.BackColor = System.Drawing.SystemColors.Control
Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command1.Location = New System.Drawing.Point(61, 27)
Me.Command1.Name = "Command1"
Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command1.Size = New System.Drawing.Size(89, 28)
Me.Command1.TabIndex = 1
Me.Command1.Text = "Cancel"
Me.Command1.UseVisualStyleBackColor = False
'
'FilterINVR
'
Me.AcceptButton = Me.Exit_Renamed
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.Command1
Me.ClientSize = New System.Drawing.Size(587, 513)
Me.Controls.Add(Me.Frame3)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Frame8)
Me.Controls.Add(Me.Frame2)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(3, 26)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "FilterINVR"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Invoice Options"
Me.Frame3.ResumeLayout(False)
Me.Frame1.ResumeLayout(False)
Me.Frame8.ResumeLayout(False)
Me.Frame2.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
#End Region 
End Class
