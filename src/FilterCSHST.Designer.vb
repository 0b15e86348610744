<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterCSHST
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
	Public WithEvents OptType As System.Windows.Forms.RadioButton
	Public WithEvents OptNbr As System.Windows.Forms.RadioButton
	Public WithEvents OptName As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents OptSortNone As System.Windows.Forms.RadioButton
	Public WithEvents OptSortGroup1 As System.Windows.Forms.RadioButton
	Public WithEvents OptSortGroup2 As System.Windows.Forms.RadioButton
	Public WithEvents OptSortGroup3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents OptNone As System.Windows.Forms.RadioButton
	Public WithEvents Opt1 As System.Windows.Forms.RadioButton
	Public WithEvents Opt2 As System.Windows.Forms.RadioButton
	Public WithEvents Opt3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
	Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
	Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
	Public WithEvents LblList1 As System.Windows.Forms.Label
	Public WithEvents LblList2 As System.Windows.Forms.Label
	Public WithEvents LblList3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterCSHST))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.OptType = New System.Windows.Forms.RadioButton
		Me.OptNbr = New System.Windows.Forms.RadioButton
		Me.OptName = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.OptSortNone = New System.Windows.Forms.RadioButton
		Me.OptSortGroup1 = New System.Windows.Forms.RadioButton
		Me.OptSortGroup2 = New System.Windows.Forms.RadioButton
		Me.OptSortGroup3 = New System.Windows.Forms.RadioButton
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.OptNone = New System.Windows.Forms.RadioButton
		Me.Opt1 = New System.Windows.Forms.RadioButton
		Me.Opt2 = New System.Windows.Forms.RadioButton
		Me.Opt3 = New System.Windows.Forms.RadioButton
		Me.CmbList3 = New System.Windows.Forms.ComboBox
		Me.CmbList2 = New System.Windows.Forms.ComboBox
		Me.CmbList1 = New System.Windows.Forms.ComboBox
		Me.LblList1 = New System.Windows.Forms.Label
		Me.LblList2 = New System.Windows.Forms.Label
		Me.LblList3 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.IdentFrame = New System.Windows.Forms.GroupBox
		Me.OptAll = New System.Windows.Forms.RadioButton
		Me.OptOne = New System.Windows.Forms.RadioButton
		Me.TxtIdents = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame4.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.IdentFrame.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.OptType)
		Me.Frame4.Controls.Add(Me.OptNbr)
		Me.Frame4.Controls.Add(Me.OptName)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(509, 12)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(266, 129)
		Me.Frame4.TabIndex = 4
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Sort Options"
		'
		'OptType
		'
		Me.OptType.BackColor = System.Drawing.SystemColors.Control
		Me.OptType.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptType.Location = New System.Drawing.Point(78, 81)
		Me.OptType.Name = "OptType"
		Me.OptType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptType.Size = New System.Drawing.Size(177, 23)
		Me.OptType.TabIndex = 26
		Me.OptType.TabStop = True
		Me.OptType.Text = "Sort by Member Type"
		Me.OptType.UseVisualStyleBackColor = False
		'
		'OptNbr
		'
		Me.OptNbr.BackColor = System.Drawing.SystemColors.Control
		Me.OptNbr.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNbr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptNbr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNbr.Location = New System.Drawing.Point(78, 20)
		Me.OptNbr.Name = "OptNbr"
		Me.OptNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNbr.Size = New System.Drawing.Size(177, 25)
		Me.OptNbr.TabIndex = 6
		Me.OptNbr.TabStop = True
		Me.OptNbr.Text = "Sort by Card ID"
		Me.OptNbr.UseVisualStyleBackColor = False
		'
		'OptName
		'
		Me.OptName.BackColor = System.Drawing.SystemColors.Control
		Me.OptName.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptName.Location = New System.Drawing.Point(78, 51)
		Me.OptName.Name = "OptName"
		Me.OptName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptName.Size = New System.Drawing.Size(177, 24)
		Me.OptName.TabIndex = 5
		Me.OptName.TabStop = True
		Me.OptName.Text = "Sort by Card Name"
		Me.OptName.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame6)
		Me.Frame1.Controls.Add(Me.CmbList3)
		Me.Frame1.Controls.Add(Me.CmbList2)
		Me.Frame1.Controls.Add(Me.CmbList1)
		Me.Frame1.Controls.Add(Me.LblList1)
		Me.Frame1.Controls.Add(Me.LblList2)
		Me.Frame1.Controls.Add(Me.LblList3)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(48, 159)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(727, 201)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Report Options"
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.OptSortNone)
		Me.Frame5.Controls.Add(Me.OptSortGroup1)
		Me.Frame5.Controls.Add(Me.OptSortGroup2)
		Me.Frame5.Controls.Add(Me.OptSortGroup3)
		Me.Frame5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(527, 24)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(81, 153)
		Me.Frame5.TabIndex = 14
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Sort by"
		'
		'OptSortNone
		'
		Me.OptSortNone.BackColor = System.Drawing.SystemColors.Control
		Me.OptSortNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSortNone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptSortNone.Location = New System.Drawing.Point(20, 120)
		Me.OptSortNone.Name = "OptSortNone"
		Me.OptSortNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSortNone.Size = New System.Drawing.Size(17, 25)
		Me.OptSortNone.TabIndex = 21
		Me.OptSortNone.TabStop = True
		Me.OptSortNone.UseVisualStyleBackColor = False
		'
		'OptSortGroup1
		'
		Me.OptSortGroup1.BackColor = System.Drawing.SystemColors.Control
		Me.OptSortGroup1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSortGroup1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptSortGroup1.Location = New System.Drawing.Point(20, 21)
		Me.OptSortGroup1.Name = "OptSortGroup1"
		Me.OptSortGroup1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSortGroup1.Size = New System.Drawing.Size(17, 25)
		Me.OptSortGroup1.TabIndex = 17
		Me.OptSortGroup1.TabStop = True
		Me.OptSortGroup1.UseVisualStyleBackColor = False
		'
		'OptSortGroup2
		'
		Me.OptSortGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.OptSortGroup2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSortGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptSortGroup2.Location = New System.Drawing.Point(20, 56)
		Me.OptSortGroup2.Name = "OptSortGroup2"
		Me.OptSortGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSortGroup2.Size = New System.Drawing.Size(17, 25)
		Me.OptSortGroup2.TabIndex = 16
		Me.OptSortGroup2.TabStop = True
		Me.OptSortGroup2.UseVisualStyleBackColor = False
		'
		'OptSortGroup3
		'
		Me.OptSortGroup3.BackColor = System.Drawing.SystemColors.Control
		Me.OptSortGroup3.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptSortGroup3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptSortGroup3.Location = New System.Drawing.Point(20, 88)
		Me.OptSortGroup3.Name = "OptSortGroup3"
		Me.OptSortGroup3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptSortGroup3.Size = New System.Drawing.Size(17, 25)
		Me.OptSortGroup3.TabIndex = 15
		Me.OptSortGroup3.TabStop = True
		Me.OptSortGroup3.UseVisualStyleBackColor = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.OptNone)
		Me.Frame6.Controls.Add(Me.Opt1)
		Me.Frame6.Controls.Add(Me.Opt2)
		Me.Frame6.Controls.Add(Me.Opt3)
		Me.Frame6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(211, 24)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(66, 153)
		Me.Frame6.TabIndex = 10
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Select"
		'
		'OptNone
		'
		Me.OptNone.BackColor = System.Drawing.SystemColors.Control
		Me.OptNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNone.Location = New System.Drawing.Point(20, 120)
		Me.OptNone.Name = "OptNone"
		Me.OptNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNone.Size = New System.Drawing.Size(17, 25)
		Me.OptNone.TabIndex = 22
		Me.OptNone.TabStop = True
		Me.OptNone.UseVisualStyleBackColor = False
		'
		'Opt1
		'
		Me.Opt1.BackColor = System.Drawing.SystemColors.Control
		Me.Opt1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Opt1.Location = New System.Drawing.Point(20, 21)
		Me.Opt1.Name = "Opt1"
		Me.Opt1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt1.Size = New System.Drawing.Size(17, 25)
		Me.Opt1.TabIndex = 13
		Me.Opt1.TabStop = True
		Me.Opt1.UseVisualStyleBackColor = False
		'
		'Opt2
		'
		Me.Opt2.BackColor = System.Drawing.SystemColors.Control
		Me.Opt2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Opt2.Location = New System.Drawing.Point(20, 56)
		Me.Opt2.Name = "Opt2"
		Me.Opt2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt2.Size = New System.Drawing.Size(17, 25)
		Me.Opt2.TabIndex = 12
		Me.Opt2.TabStop = True
		Me.Opt2.UseVisualStyleBackColor = False
		'
		'Opt3
		'
		Me.Opt3.BackColor = System.Drawing.SystemColors.Control
		Me.Opt3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Opt3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Opt3.Location = New System.Drawing.Point(20, 88)
		Me.Opt3.Name = "Opt3"
		Me.Opt3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Opt3.Size = New System.Drawing.Size(17, 25)
		Me.Opt3.TabIndex = 11
		Me.Opt3.TabStop = True
		Me.Opt3.UseVisualStyleBackColor = False
		'
		'CmbList3
		'
		Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
		Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbList3.Location = New System.Drawing.Point(304, 112)
		Me.CmbList3.Name = "CmbList3"
		Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbList3.Size = New System.Drawing.Size(193, 21)
		Me.CmbList3.Sorted = True
		Me.CmbList3.TabIndex = 9
		'
		'CmbList2
		'
		Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
		Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbList2.Location = New System.Drawing.Point(304, 80)
		Me.CmbList2.Name = "CmbList2"
		Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbList2.Size = New System.Drawing.Size(193, 21)
		Me.CmbList2.Sorted = True
		Me.CmbList2.TabIndex = 8
		'
		'CmbList1
		'
		Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
		Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbList1.Location = New System.Drawing.Point(304, 48)
		Me.CmbList1.Name = "CmbList1"
		Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbList1.Size = New System.Drawing.Size(193, 21)
		Me.CmbList1.Sorted = True
		Me.CmbList1.TabIndex = 7
		'
		'LblList1
		'
		Me.LblList1.BackColor = System.Drawing.SystemColors.Control
		Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblList1.Location = New System.Drawing.Point(16, 48)
		Me.LblList1.Name = "LblList1"
		Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblList1.Size = New System.Drawing.Size(189, 21)
		Me.LblList1.TabIndex = 20
		Me.LblList1.Text = "1"
		'
		'LblList2
		'
		Me.LblList2.BackColor = System.Drawing.SystemColors.Control
		Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblList2.Location = New System.Drawing.Point(16, 83)
		Me.LblList2.Name = "LblList2"
		Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblList2.Size = New System.Drawing.Size(189, 18)
		Me.LblList2.TabIndex = 19
		Me.LblList2.Text = "2"
		'
		'LblList3
		'
		Me.LblList3.BackColor = System.Drawing.SystemColors.Control
		Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblList3.Location = New System.Drawing.Point(16, 116)
		Me.LblList3.Name = "LblList3"
		Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblList3.Size = New System.Drawing.Size(180, 17)
		Me.LblList3.TabIndex = 18
		Me.LblList3.Text = "3"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(48, 381)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(727, 65)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(56, 24)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(80, 25)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Exit_Renamed
		'
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(579, 24)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
		Me.Exit_Renamed.TabIndex = 1
		Me.Exit_Renamed.Text = "&OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
		'
		'IdentFrame
		'
		Me.IdentFrame.BackColor = System.Drawing.SystemColors.Control
		Me.IdentFrame.Controls.Add(Me.OptAll)
		Me.IdentFrame.Controls.Add(Me.OptOne)
		Me.IdentFrame.Controls.Add(Me.TxtIdents)
		Me.IdentFrame.Controls.Add(Me.Label1)
		Me.IdentFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.IdentFrame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.IdentFrame.Location = New System.Drawing.Point(48, 12)
		Me.IdentFrame.Name = "IdentFrame"
		Me.IdentFrame.Padding = New System.Windows.Forms.Padding(0)
		Me.IdentFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.IdentFrame.Size = New System.Drawing.Size(431, 129)
		Me.IdentFrame.TabIndex = 48
		Me.IdentFrame.TabStop = False
		Me.IdentFrame.Text = "Identifiers"
		'
		'OptAll
		'
		Me.OptAll.BackColor = System.Drawing.SystemColors.Control
		Me.OptAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptAll.Location = New System.Drawing.Point(281, 20)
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
		Me.OptOne.Location = New System.Drawing.Point(159, 20)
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
		Me.TxtIdents.Location = New System.Drawing.Point(147, 62)
		Me.TxtIdents.MaxLength = 0
		Me.TxtIdents.Name = "TxtIdents"
		Me.TxtIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtIdents.Size = New System.Drawing.Size(240, 22)
		Me.TxtIdents.TabIndex = 35
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(19, 65)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(122, 19)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Select Identifiers"
		'
		'FilterCSHST
		'
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(812, 470)
		Me.Controls.Add(Me.IdentFrame)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FilterCSHST"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Select Options"
		Me.Frame4.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.IdentFrame.ResumeLayout(False)
		Me.IdentFrame.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents IdentFrame As System.Windows.Forms.GroupBox
	Public WithEvents OptAll As System.Windows.Forms.RadioButton
	Public WithEvents OptOne As System.Windows.Forms.RadioButton
	Public WithEvents TxtIdents As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
