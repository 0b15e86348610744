<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterRENEW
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
	Public WithEvents OptBalances As System.Windows.Forms.RadioButton
	Public WithEvents OptDetail As System.Windows.Forms.RadioButton
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents OptType As System.Windows.Forms.RadioButton
	Public WithEvents OptNbr As System.Windows.Forms.RadioButton
	Public WithEvents OptName As System.Windows.Forms.RadioButton
	Public WithEvents SortFrame As System.Windows.Forms.GroupBox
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
	Public WithEvents OptionsFrame As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterRENEW))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.ChkInComplete = New System.Windows.Forms.CheckBox
        Me.OptBalances = New System.Windows.Forms.RadioButton
        Me.OptDetail = New System.Windows.Forms.RadioButton
        Me.SortFrame = New System.Windows.Forms.GroupBox
        Me.OptMonth = New System.Windows.Forms.RadioButton
        Me.OptType = New System.Windows.Forms.RadioButton
        Me.OptNbr = New System.Windows.Forms.RadioButton
        Me.OptName = New System.Windows.Forms.RadioButton
        Me.OptionsFrame = New System.Windows.Forms.GroupBox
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CmbField = New System.Windows.Forms.ComboBox
        Me.OptList = New System.Windows.Forms.RadioButton
        Me.OptMYOB = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmbMonth = New System.Windows.Forms.ComboBox
        Me.Frame8.SuspendLayout()
        Me.SortFrame.SuspendLayout()
        Me.OptionsFrame.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.ChkInComplete)
        Me.Frame8.Controls.Add(Me.OptBalances)
        Me.Frame8.Controls.Add(Me.OptDetail)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(32, 130)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(291, 124)
        Me.Frame8.TabIndex = 24
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Report Options"
        '
        'ChkInComplete
        '
        Me.ChkInComplete.BackColor = System.Drawing.SystemColors.Control
        Me.ChkInComplete.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkInComplete.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkInComplete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkInComplete.Location = New System.Drawing.Point(62, 83)
        Me.ChkInComplete.Name = "ChkInComplete"
        Me.ChkInComplete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkInComplete.Size = New System.Drawing.Size(190, 28)
        Me.ChkInComplete.TabIndex = 29
        Me.ChkInComplete.Text = "Incomplete Details only"
        Me.ChkInComplete.UseVisualStyleBackColor = False
        '
        'OptBalances
        '
        Me.OptBalances.BackColor = System.Drawing.SystemColors.Control
        Me.OptBalances.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptBalances.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBalances.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptBalances.Location = New System.Drawing.Point(62, 58)
        Me.OptBalances.Name = "OptBalances"
        Me.OptBalances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptBalances.Size = New System.Drawing.Size(196, 19)
        Me.OptBalances.TabIndex = 26
        Me.OptBalances.TabStop = True
        Me.OptBalances.Text = "Accrued balances"
        Me.OptBalances.UseVisualStyleBackColor = False
        '
        'OptDetail
        '
        Me.OptDetail.BackColor = System.Drawing.SystemColors.Control
        Me.OptDetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptDetail.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptDetail.Location = New System.Drawing.Point(62, 29)
        Me.OptDetail.Name = "OptDetail"
        Me.OptDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptDetail.Size = New System.Drawing.Size(196, 19)
        Me.OptDetail.TabIndex = 25
        Me.OptDetail.TabStop = True
        Me.OptDetail.Text = "Member details"
        Me.OptDetail.UseVisualStyleBackColor = False
        '
        'SortFrame
        '
        Me.SortFrame.BackColor = System.Drawing.SystemColors.Control
        Me.SortFrame.Controls.Add(Me.OptMonth)
        Me.SortFrame.Controls.Add(Me.OptType)
        Me.SortFrame.Controls.Add(Me.OptNbr)
        Me.SortFrame.Controls.Add(Me.OptName)
        Me.SortFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SortFrame.Location = New System.Drawing.Point(351, 130)
        Me.SortFrame.Name = "SortFrame"
        Me.SortFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.SortFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SortFrame.Size = New System.Drawing.Size(359, 124)
        Me.SortFrame.TabIndex = 4
        Me.SortFrame.TabStop = False
        Me.SortFrame.Text = "Sort Options"
        '
        'OptMonth
        '
        Me.OptMonth.BackColor = System.Drawing.SystemColors.Control
        Me.OptMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMonth.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMonth.Location = New System.Drawing.Point(198, 58)
        Me.OptMonth.Name = "OptMonth"
        Me.OptMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMonth.Size = New System.Drawing.Size(134, 19)
        Me.OptMonth.TabIndex = 24
        Me.OptMonth.TabStop = True
        Me.OptMonth.Text = "Sort by Month"
        Me.OptMonth.UseVisualStyleBackColor = False
        '
        'OptType
        '
        Me.OptType.BackColor = System.Drawing.SystemColors.Control
        Me.OptType.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptType.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptType.Location = New System.Drawing.Point(198, 29)
        Me.OptType.Name = "OptType"
        Me.OptType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptType.Size = New System.Drawing.Size(148, 19)
        Me.OptType.TabIndex = 23
        Me.OptType.TabStop = True
        Me.OptType.Text = "Sort by Member Type"
        Me.OptType.UseVisualStyleBackColor = False
        '
        'OptNbr
        '
        Me.OptNbr.BackColor = System.Drawing.SystemColors.Control
        Me.OptNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNbr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptNbr.Location = New System.Drawing.Point(48, 29)
        Me.OptNbr.Name = "OptNbr"
        Me.OptNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNbr.Size = New System.Drawing.Size(141, 19)
        Me.OptNbr.TabIndex = 6
        Me.OptNbr.TabStop = True
        Me.OptNbr.Text = "Sort by Card ID"
        Me.OptNbr.UseVisualStyleBackColor = False
        '
        'OptName
        '
        Me.OptName.BackColor = System.Drawing.SystemColors.Control
        Me.OptName.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptName.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptName.Location = New System.Drawing.Point(48, 58)
        Me.OptName.Name = "OptName"
        Me.OptName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptName.Size = New System.Drawing.Size(141, 19)
        Me.OptName.TabIndex = 5
        Me.OptName.TabStop = True
        Me.OptName.Text = "Sort by Card Name"
        Me.OptName.UseVisualStyleBackColor = False
        '
        'OptionsFrame
        '
        Me.OptionsFrame.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsFrame.Controls.Add(Me.Frame5)
        Me.OptionsFrame.Controls.Add(Me.Frame6)
        Me.OptionsFrame.Controls.Add(Me.CmbList3)
        Me.OptionsFrame.Controls.Add(Me.CmbList2)
        Me.OptionsFrame.Controls.Add(Me.CmbList1)
        Me.OptionsFrame.Controls.Add(Me.LblList1)
        Me.OptionsFrame.Controls.Add(Me.LblList2)
        Me.OptionsFrame.Controls.Add(Me.LblList3)
        Me.OptionsFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsFrame.Location = New System.Drawing.Point(32, 268)
        Me.OptionsFrame.Name = "OptionsFrame"
        Me.OptionsFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsFrame.Size = New System.Drawing.Size(678, 222)
        Me.OptionsFrame.TabIndex = 3
        Me.OptionsFrame.TabStop = False
        Me.OptionsFrame.Text = "Custom List Options"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.OptSortNone)
        Me.Frame5.Controls.Add(Me.OptSortGroup1)
        Me.Frame5.Controls.Add(Me.OptSortGroup2)
        Me.Frame5.Controls.Add(Me.OptSortGroup3)
        Me.Frame5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(494, 27)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(68, 169)
        Me.Frame5.TabIndex = 14
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Sort by"
        '
        'OptSortNone
        '
        Me.OptSortNone.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortNone.Location = New System.Drawing.Point(23, 133)
        Me.OptSortNone.Name = "OptSortNone"
        Me.OptSortNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortNone.Size = New System.Drawing.Size(19, 28)
        Me.OptSortNone.TabIndex = 21
        Me.OptSortNone.TabStop = True
        Me.OptSortNone.UseVisualStyleBackColor = False
        '
        'OptSortGroup1
        '
        Me.OptSortGroup1.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortGroup1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortGroup1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortGroup1.Location = New System.Drawing.Point(23, 24)
        Me.OptSortGroup1.Name = "OptSortGroup1"
        Me.OptSortGroup1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortGroup1.Size = New System.Drawing.Size(19, 28)
        Me.OptSortGroup1.TabIndex = 17
        Me.OptSortGroup1.TabStop = True
        Me.OptSortGroup1.UseVisualStyleBackColor = False
        '
        'OptSortGroup2
        '
        Me.OptSortGroup2.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortGroup2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortGroup2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortGroup2.Location = New System.Drawing.Point(23, 62)
        Me.OptSortGroup2.Name = "OptSortGroup2"
        Me.OptSortGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortGroup2.Size = New System.Drawing.Size(19, 28)
        Me.OptSortGroup2.TabIndex = 16
        Me.OptSortGroup2.TabStop = True
        Me.OptSortGroup2.UseVisualStyleBackColor = False
        '
        'OptSortGroup3
        '
        Me.OptSortGroup3.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortGroup3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortGroup3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortGroup3.Location = New System.Drawing.Point(23, 98)
        Me.OptSortGroup3.Name = "OptSortGroup3"
        Me.OptSortGroup3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortGroup3.Size = New System.Drawing.Size(19, 28)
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
        Me.Frame6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(177, 27)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(63, 169)
        Me.Frame6.TabIndex = 10
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Select"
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
        Me.OptNone.TabIndex = 22
        Me.OptNone.TabStop = True
        Me.OptNone.UseVisualStyleBackColor = False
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
        Me.Opt1.TabIndex = 13
        Me.Opt1.TabStop = True
        Me.Opt1.UseVisualStyleBackColor = False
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
        Me.Opt2.TabIndex = 12
        Me.Opt2.TabStop = True
        Me.Opt2.UseVisualStyleBackColor = False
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
        Me.Opt3.TabIndex = 11
        Me.Opt3.TabStop = True
        Me.Opt3.UseVisualStyleBackColor = False
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(256, 124)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(214, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 9
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(256, 89)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(214, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 8
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(256, 52)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(214, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 7
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(18, 53)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(143, 20)
        Me.LblList1.TabIndex = 20
        Me.LblList1.Text = "1"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(18, 92)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(143, 20)
        Me.LblList2.TabIndex = 19
        Me.LblList2.Text = "2"
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(18, 129)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(143, 20)
        Me.LblList3.TabIndex = 18
        Me.LblList3.Text = "3"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(32, 504)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(678, 72)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(62, 26)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(494, 26)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.CmbField)
        Me.GroupBox1.Controls.Add(Me.OptList)
        Me.GroupBox1.Controls.Add(Me.OptMYOB)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(32, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(291, 105)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Renewal Method"
        '
        'CmbField
        '
        Me.CmbField.BackColor = System.Drawing.SystemColors.Window
        Me.CmbField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbField.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbField.Location = New System.Drawing.Point(202, 26)
        Me.CmbField.Name = "CmbField"
        Me.CmbField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbField.Size = New System.Drawing.Size(75, 21)
        Me.CmbField.Sorted = True
        Me.CmbField.TabIndex = 27
        '
        'OptList
        '
        Me.OptList.BackColor = System.Drawing.SystemColors.Control
        Me.OptList.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptList.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptList.Location = New System.Drawing.Point(62, 58)
        Me.OptList.Name = "OptList"
        Me.OptList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptList.Size = New System.Drawing.Size(196, 19)
        Me.OptList.TabIndex = 26
        Me.OptList.TabStop = True
        Me.OptList.Text = "Use Allocated Item Lists"
        Me.OptList.UseVisualStyleBackColor = False
        '
        'OptMYOB
        '
        Me.OptMYOB.BackColor = System.Drawing.SystemColors.Control
        Me.OptMYOB.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMYOB.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMYOB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMYOB.Location = New System.Drawing.Point(62, 26)
        Me.OptMYOB.Name = "OptMYOB"
        Me.OptMYOB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMYOB.Size = New System.Drawing.Size(132, 19)
        Me.OptMYOB.TabIndex = 25
        Me.OptMYOB.TabStop = True
        Me.OptMYOB.Text = "Use Custom Field"
        Me.OptMYOB.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.CmbMonth)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(351, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(359, 105)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Renwal Month"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(45, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(109, 20)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Renewal Month"
        '
        'CmbMonth
        '
        Me.CmbMonth.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMonth.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMonth.Location = New System.Drawing.Point(202, 26)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMonth.Size = New System.Drawing.Size(104, 21)
        Me.CmbMonth.TabIndex = 27
        '
        'FilterRENEW
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(743, 601)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.SortFrame)
        Me.Controls.Add(Me.OptionsFrame)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterRENEW"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Renewal Options"
        Me.Frame8.ResumeLayout(False)
        Me.SortFrame.ResumeLayout(False)
        Me.OptionsFrame.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents OptList As System.Windows.Forms.RadioButton
	Public WithEvents OptMYOB As System.Windows.Forms.RadioButton
    Public WithEvents CmbField As System.Windows.Forms.ComboBox
    Public WithEvents ChkInComplete As System.Windows.Forms.CheckBox
    Public WithEvents OptMonth As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents CmbMonth As System.Windows.Forms.ComboBox
#End Region 
End Class
