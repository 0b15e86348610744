<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventsAllocation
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
	Public WithEvents CmdFillList As System.Windows.Forms.Button
	Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
	Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
	Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
	Public WithEvents Opt3 As System.Windows.Forms.RadioButton
	Public WithEvents Opt2 As System.Windows.Forms.RadioButton
	Public WithEvents Opt1 As System.Windows.Forms.RadioButton
	Public WithEvents OptNone As System.Windows.Forms.RadioButton
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents LblList3 As System.Windows.Forms.Label
	Public WithEvents LblList2 As System.Windows.Forms.Label
	Public WithEvents LblList1 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents CmdLeft As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.CheckedListBox
    Public WithEvents CmdRight As System.Windows.Forms.Button
    Public WithEvents List1 As System.Windows.Forms.CheckedListBox
    Public WithEvents LblAllocated As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
#End Region 
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventsAllocation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.CmdFillList = New System.Windows.Forms.Button()
        Me.CmbList1 = New System.Windows.Forms.ComboBox()
        Me.CmbList2 = New System.Windows.Forms.ComboBox()
        Me.CmbList3 = New System.Windows.Forms.ComboBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Opt3 = New System.Windows.Forms.RadioButton()
        Me.Opt2 = New System.Windows.Forms.RadioButton()
        Me.Opt1 = New System.Windows.Forms.RadioButton()
        Me.OptNone = New System.Windows.Forms.RadioButton()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdLeft = New System.Windows.Forms.Button()
        Me.List2 = New System.Windows.Forms.CheckedListBox()
        Me.CmdRight = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
        Me.LblAllocated = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmdFillList)
        Me.Frame3.Controls.Add(Me.CmbList1)
        Me.Frame3.Controls.Add(Me.CmbList2)
        Me.Frame3.Controls.Add(Me.CmbList3)
        Me.Frame3.Controls.Add(Me.Frame6)
        Me.Frame3.Controls.Add(Me.LblList3)
        Me.Frame3.Controls.Add(Me.LblList2)
        Me.Frame3.Controls.Add(Me.LblList1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(53, 345)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(638, 222)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Selection Options"
        '
        'CmdFillList
        '
        Me.CmdFillList.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFillList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFillList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdFillList.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFillList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFillList.Location = New System.Drawing.Point(36, 168)
        Me.CmdFillList.Name = "CmdFillList"
        Me.CmdFillList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFillList.Size = New System.Drawing.Size(159, 28)
        Me.CmdFillList.TabIndex = 21
        Me.CmdFillList.Text = "Fill the Member List"
        Me.CmdFillList.UseVisualStyleBackColor = False
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(318, 53)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(214, 22)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 17
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(318, 89)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(214, 22)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 16
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(318, 124)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(214, 22)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 15
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Opt3)
        Me.Frame6.Controls.Add(Me.Opt2)
        Me.Frame6.Controls.Add(Me.Opt1)
        Me.Frame6.Controls.Add(Me.OptNone)
        Me.Frame6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(230, 27)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(67, 169)
        Me.Frame6.TabIndex = 10
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Select"
        '
        'Opt3
        '
        Me.Opt3.BackColor = System.Drawing.SystemColors.Control
        Me.Opt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt3.Location = New System.Drawing.Point(23, 98)
        Me.Opt3.Name = "Opt3"
        Me.Opt3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt3.Size = New System.Drawing.Size(19, 28)
        Me.Opt3.TabIndex = 14
        Me.Opt3.TabStop = True
        Me.Opt3.UseVisualStyleBackColor = False
        '
        'Opt2
        '
        Me.Opt2.BackColor = System.Drawing.SystemColors.Control
        Me.Opt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt2.Location = New System.Drawing.Point(23, 62)
        Me.Opt2.Name = "Opt2"
        Me.Opt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt2.Size = New System.Drawing.Size(19, 28)
        Me.Opt2.TabIndex = 13
        Me.Opt2.TabStop = True
        Me.Opt2.UseVisualStyleBackColor = False
        '
        'Opt1
        '
        Me.Opt1.BackColor = System.Drawing.SystemColors.Control
        Me.Opt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt1.Location = New System.Drawing.Point(23, 24)
        Me.Opt1.Name = "Opt1"
        Me.Opt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt1.Size = New System.Drawing.Size(19, 28)
        Me.Opt1.TabIndex = 12
        Me.Opt1.TabStop = True
        Me.Opt1.UseVisualStyleBackColor = False
        '
        'OptNone
        '
        Me.OptNone.BackColor = System.Drawing.SystemColors.Control
        Me.OptNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptNone.Location = New System.Drawing.Point(23, 133)
        Me.OptNone.Name = "OptNone"
        Me.OptNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNone.Size = New System.Drawing.Size(19, 28)
        Me.OptNone.TabIndex = 11
        Me.OptNone.TabStop = True
        Me.OptNone.UseVisualStyleBackColor = False
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(62, 129)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(161, 19)
        Me.LblList3.TabIndex = 20
        Me.LblList3.Text = "3"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(62, 92)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(161, 19)
        Me.LblList2.TabIndex = 19
        Me.LblList2.Text = "2"
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(62, 53)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(161, 19)
        Me.LblList1.TabIndex = 18
        Me.LblList1.Text = "1"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmdLeft)
        Me.Frame1.Controls.Add(Me.List2)
        Me.Frame1.Controls.Add(Me.CmdRight)
        Me.Frame1.Controls.Add(Me.List1)
        Me.Frame1.Controls.Add(Me.LblAllocated)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(53, 18)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(638, 311)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Group Allocation"
        '
        'CmdLeft
        '
        Me.CmdLeft.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLeft.Location = New System.Drawing.Point(301, 168)
        Me.CmdLeft.Name = "CmdLeft"
        Me.CmdLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLeft.Size = New System.Drawing.Size(37, 28)
        Me.CmdLeft.TabIndex = 23
        Me.CmdLeft.Text = "<<"
        Me.CmdLeft.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.Location = New System.Drawing.Point(363, 53)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(231, 208)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 8
        '
        'CmdRight
        '
        Me.CmdRight.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRight.Location = New System.Drawing.Point(301, 106)
        Me.CmdRight.Name = "CmdRight"
        Me.CmdRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRight.Size = New System.Drawing.Size(37, 28)
        Me.CmdRight.TabIndex = 7
        Me.CmdRight.Text = ">>"
        Me.CmdRight.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(45, 53)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(231, 208)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 4
        '
        'LblAllocated
        '
        Me.LblAllocated.BackColor = System.Drawing.SystemColors.Control
        Me.LblAllocated.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAllocated.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAllocated.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblAllocated.Location = New System.Drawing.Point(495, 27)
        Me.LblAllocated.Name = "LblAllocated"
        Me.LblAllocated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAllocated.Size = New System.Drawing.Size(99, 19)
        Me.LblAllocated.TabIndex = 22
        Me.LblAllocated.Text = "Allocated"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(89, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(161, 19)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Members Available"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(416, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(63, 19)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Groups"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(53, 583)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(638, 72)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(460, 26)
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
        Me.Command1.Location = New System.Drawing.Point(71, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'EventsAllocation
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(746, 689)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventsAllocation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allocate Multiple Groups"
        Me.Frame3.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
