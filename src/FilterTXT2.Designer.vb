<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterTXT2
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents LstGroups As System.Windows.Forms.CheckedListBox
	Public WithEvents GroupFrame As System.Windows.Forms.GroupBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
	Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
	Public WithEvents LblList2 As System.Windows.Forms.Label
	Public WithEvents LblList3 As System.Windows.Forms.Label
	Public WithEvents CustListFrame As System.Windows.Forms.GroupBox
	'*************************************************************************************
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.GroupFrame = New System.Windows.Forms.GroupBox()
        Me.LstGroups = New System.Windows.Forms.CheckedListBox()
        Me.CustListFrame = New System.Windows.Forms.GroupBox()
        Me.CmbList1 = New System.Windows.Forms.ComboBox()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Chk3 = New System.Windows.Forms.CheckBox()
        Me.Chk2 = New System.Windows.Forms.CheckBox()
        Me.Chk1 = New System.Windows.Forms.CheckBox()
        Me.CmbList3 = New System.Windows.Forms.ComboBox()
        Me.CmbList2 = New System.Windows.Forms.ComboBox()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkMembers = New System.Windows.Forms.CheckBox()
        Me.ChkGroups = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IdentFrame = New System.Windows.Forms.GroupBox()
        Me.OptAll = New System.Windows.Forms.RadioButton()
        Me.OptOne = New System.Windows.Forms.RadioButton()
        Me.TxtIdents = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.GroupFrame.SuspendLayout()
        Me.CustListFrame.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.IdentFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Command1)
        Me.Frame4.Controls.Add(Me.Exit_Renamed)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(41, 366)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(813, 72)
        Me.Frame4.TabIndex = 16
        Me.Frame4.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(98, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 18
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(628, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 17
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'GroupFrame
        '
        Me.GroupFrame.BackColor = System.Drawing.SystemColors.Control
        Me.GroupFrame.Controls.Add(Me.LstGroups)
        Me.GroupFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupFrame.Location = New System.Drawing.Point(553, 154)
        Me.GroupFrame.Name = "GroupFrame"
        Me.GroupFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupFrame.Size = New System.Drawing.Size(301, 194)
        Me.GroupFrame.TabIndex = 12
        Me.GroupFrame.TabStop = False
        Me.GroupFrame.Text = "Groups"
        '
        'LstGroups
        '
        Me.LstGroups.BackColor = System.Drawing.SystemColors.Window
        Me.LstGroups.CheckOnClick = True
        Me.LstGroups.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstGroups.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstGroups.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstGroups.Location = New System.Drawing.Point(48, 40)
        Me.LstGroups.Name = "LstGroups"
        Me.LstGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstGroups.Size = New System.Drawing.Size(219, 100)
        Me.LstGroups.Sorted = True
        Me.LstGroups.TabIndex = 13
        '
        'CustListFrame
        '
        Me.CustListFrame.BackColor = System.Drawing.SystemColors.Control
        Me.CustListFrame.Controls.Add(Me.CmbList1)
        Me.CustListFrame.Controls.Add(Me.LblList1)
        Me.CustListFrame.Controls.Add(Me.Frame6)
        Me.CustListFrame.Controls.Add(Me.CmbList3)
        Me.CustListFrame.Controls.Add(Me.CmbList2)
        Me.CustListFrame.Controls.Add(Me.LblList2)
        Me.CustListFrame.Controls.Add(Me.LblList3)
        Me.CustListFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CustListFrame.Location = New System.Drawing.Point(41, 154)
        Me.CustListFrame.Name = "CustListFrame"
        Me.CustListFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.CustListFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustListFrame.Size = New System.Drawing.Size(467, 194)
        Me.CustListFrame.TabIndex = 0
        Me.CustListFrame.TabStop = False
        Me.CustListFrame.Text = "Custom List Settings"
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(289, 56)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(144, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 10
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(44, 61)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(143, 19)
        Me.LblList1.TabIndex = 9
        Me.LblList1.Text = "1"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Chk3)
        Me.Frame6.Controls.Add(Me.Chk2)
        Me.Frame6.Controls.Add(Me.Chk1)
        Me.Frame6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(203, 30)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(71, 142)
        Me.Frame6.TabIndex = 3
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Select"
        '
        'Chk3
        '
        Me.Chk3.BackColor = System.Drawing.SystemColors.Control
        Me.Chk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk3.Location = New System.Drawing.Point(30, 101)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk3.Size = New System.Drawing.Size(22, 19)
        Me.Chk3.TabIndex = 24
        Me.Chk3.UseVisualStyleBackColor = False
        '
        'Chk2
        '
        Me.Chk2.BackColor = System.Drawing.SystemColors.Control
        Me.Chk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk2.Location = New System.Drawing.Point(30, 65)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk2.Size = New System.Drawing.Size(22, 19)
        Me.Chk2.TabIndex = 23
        Me.Chk2.UseVisualStyleBackColor = False
        '
        'Chk1
        '
        Me.Chk1.BackColor = System.Drawing.SystemColors.Control
        Me.Chk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk1.Location = New System.Drawing.Point(30, 27)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk1.Size = New System.Drawing.Size(22, 19)
        Me.Chk1.TabIndex = 22
        Me.Chk1.UseVisualStyleBackColor = False
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(289, 130)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(144, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 2
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(289, 94)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(144, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 1
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(44, 96)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(143, 19)
        Me.LblList2.TabIndex = 8
        Me.LblList2.Text = "2"
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(44, 135)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(143, 19)
        Me.LblList3.TabIndex = 7
        Me.LblList3.Text = "3"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.ChkMembers)
        Me.GroupBox1.Controls.Add(Me.ChkGroups)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(553, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(301, 111)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selection Set"
        '
        'ChkMembers
        '
        Me.ChkMembers.BackColor = System.Drawing.SystemColors.Control
        Me.ChkMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkMembers.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMembers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkMembers.Location = New System.Drawing.Point(168, 27)
        Me.ChkMembers.Name = "ChkMembers"
        Me.ChkMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkMembers.Size = New System.Drawing.Size(117, 19)
        Me.ChkMembers.TabIndex = 21
        Me.ChkMembers.Text = "Members"
        Me.ChkMembers.UseVisualStyleBackColor = False
        '
        'ChkGroups
        '
        Me.ChkGroups.BackColor = System.Drawing.SystemColors.Control
        Me.ChkGroups.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkGroups.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkGroups.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkGroups.Location = New System.Drawing.Point(168, 63)
        Me.ChkGroups.Name = "ChkGroups"
        Me.ChkGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkGroups.Size = New System.Drawing.Size(117, 19)
        Me.ChkGroups.TabIndex = 20
        Me.ChkGroups.Text = "Groups"
        Me.ChkGroups.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(44, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(125, 19)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Selecting from:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(44, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(125, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Selecting from:"
        '
        'IdentFrame
        '
        Me.IdentFrame.BackColor = System.Drawing.SystemColors.Control
        Me.IdentFrame.Controls.Add(Me.OptAll)
        Me.IdentFrame.Controls.Add(Me.OptOne)
        Me.IdentFrame.Controls.Add(Me.TxtIdents)
        Me.IdentFrame.Controls.Add(Me.Label2)
        Me.IdentFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdentFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IdentFrame.Location = New System.Drawing.Point(41, 25)
        Me.IdentFrame.Name = "IdentFrame"
        Me.IdentFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.IdentFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdentFrame.Size = New System.Drawing.Size(467, 111)
        Me.IdentFrame.TabIndex = 18
        Me.IdentFrame.TabStop = False
        Me.IdentFrame.Text = "Identifiers"
        '
        'OptAll
        '
        Me.OptAll.BackColor = System.Drawing.SystemColors.Control
        Me.OptAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAll.Location = New System.Drawing.Point(328, 20)
        Me.OptAll.Name = "OptAll"
        Me.OptAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAll.Size = New System.Drawing.Size(116, 28)
        Me.OptAll.TabIndex = 37
        Me.OptAll.TabStop = True
        Me.OptAll.Text = "Must have All"
        Me.OptAll.UseVisualStyleBackColor = False
        '
        'OptOne
        '
        Me.OptOne.BackColor = System.Drawing.SystemColors.Control
        Me.OptOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptOne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptOne.Location = New System.Drawing.Point(202, 20)
        Me.OptOne.Name = "OptOne"
        Me.OptOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptOne.Size = New System.Drawing.Size(116, 28)
        Me.OptOne.TabIndex = 36
        Me.OptOne.TabStop = True
        Me.OptOne.Text = "One is Enough"
        Me.OptOne.UseVisualStyleBackColor = False
        '
        'TxtIdents
        '
        Me.TxtIdents.AcceptsReturn = True
        Me.TxtIdents.BackColor = System.Drawing.Color.White
        Me.TxtIdents.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIdents.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtIdents.Location = New System.Drawing.Point(193, 63)
        Me.TxtIdents.MaxLength = 0
        Me.TxtIdents.Name = "TxtIdents"
        Me.TxtIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIdents.Size = New System.Drawing.Size(240, 22)
        Me.TxtIdents.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(44, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(122, 19)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Select Identifiers"
        '
        'FilterTXT2
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(901, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.IdentFrame)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.GroupFrame)
        Me.Controls.Add(Me.CustListFrame)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(5, 34)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterTXT2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mail Merge Selections"
        Me.Frame4.ResumeLayout(False)
        Me.GroupFrame.ResumeLayout(False)
        Me.CustListFrame.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.IdentFrame.ResumeLayout(False)
        Me.IdentFrame.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents LblList1 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkMembers As System.Windows.Forms.CheckBox
    Public WithEvents ChkGroups As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents IdentFrame As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtIdents As System.Windows.Forms.TextBox
    Public WithEvents Chk1 As System.Windows.Forms.CheckBox
    Public WithEvents Chk3 As System.Windows.Forms.CheckBox
    Public WithEvents Chk2 As System.Windows.Forms.CheckBox
    Public WithEvents OptAll As System.Windows.Forms.RadioButton
    Public WithEvents OptOne As System.Windows.Forms.RadioButton
#End Region
End Class
