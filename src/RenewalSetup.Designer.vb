<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenewalSetup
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
	Public WithEvents CmbList As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents LblList As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents CmbField As System.Windows.Forms.ComboBox
	Public WithEvents LblFld As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TxtToDate As System.Windows.Forms.TextBox
	Public WithEvents CmdSetType As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.CheckedListBox
	Public WithEvents CmdRight As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.CheckedListBox
	Public WithEvents CmdLeft As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptTypes As System.Windows.Forms.RadioButton
	Public WithEvents OptMembers As System.Windows.Forms.RadioButton
	Public WithEvents LstMembers As System.Windows.Forms.CheckedListBox
	Public WithEvents LblType As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.CmbList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblList = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.LblFld = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TxtToDate = New System.Windows.Forms.TextBox()
        Me.CmdSetType = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
        Me.CmdRight = New System.Windows.Forms.Button()
        Me.List2 = New System.Windows.Forms.CheckedListBox()
        Me.CmdLeft = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.OptTypes = New System.Windows.Forms.RadioButton()
        Me.OptMembers = New System.Windows.Forms.RadioButton()
        Me.LstMembers = New System.Windows.Forms.CheckedListBox()
        Me.LblType = New System.Windows.Forms.Label()
        Me.Frame6.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.CmbList)
        Me.Frame6.Controls.Add(Me.Label5)
        Me.Frame6.Controls.Add(Me.LblList)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(698, 18)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(291, 134)
        Me.Frame6.TabIndex = 20
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Item Renewal Custom List or Field"
        '
        'CmbList
        '
        Me.CmbList.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList.Location = New System.Drawing.Point(87, 55)
        Me.CmbList.Name = "CmbList"
        Me.CmbList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList.Size = New System.Drawing.Size(128, 22)
        Me.CmbList.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(244, 27)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "(You can enter List names in MYOB)"
        '
        'LblList
        '
        Me.LblList.BackColor = System.Drawing.SystemColors.Control
        Me.LblList.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList.Location = New System.Drawing.Point(35, 26)
        Me.LblList.Name = "LblList"
        Me.LblList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList.Size = New System.Drawing.Size(195, 20)
        Me.LblList.TabIndex = 22
        Me.LblList.Text = "1"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmbField)
        Me.Frame3.Controls.Add(Me.LblFld)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(362, 18)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(309, 134)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Card Custom Field for Date"
        '
        'CmbField
        '
        Me.CmbField.BackColor = System.Drawing.SystemColors.Window
        Me.CmbField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbField.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbField.Location = New System.Drawing.Point(87, 55)
        Me.CmbField.Name = "CmbField"
        Me.CmbField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbField.Size = New System.Drawing.Size(128, 22)
        Me.CmbField.TabIndex = 17
        '
        'LblFld
        '
        Me.LblFld.BackColor = System.Drawing.SystemColors.Control
        Me.LblFld.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFld.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFld.Location = New System.Drawing.Point(35, 26)
        Me.LblFld.Name = "LblFld"
        Me.LblFld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFld.Size = New System.Drawing.Size(178, 20)
        Me.LblFld.TabIndex = 19
        Me.LblFld.Text = "1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(15, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(291, 26)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "(You can enter Field names in 'Linked Items')"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(52, 543)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(938, 72)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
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
        Me.Command1.TabIndex = 11
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(776, 26)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 10
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TxtToDate)
        Me.Frame1.Controls.Add(Me.CmdSetType)
        Me.Frame1.Controls.Add(Me.List1)
        Me.Frame1.Controls.Add(Me.CmdRight)
        Me.Frame1.Controls.Add(Me.List2)
        Me.Frame1.Controls.Add(Me.CmdLeft)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(362, 164)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(629, 366)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Item Allocation"
        '
        'TxtToDate
        '
        Me.TxtToDate.AcceptsReturn = True
        Me.TxtToDate.BackColor = System.Drawing.Color.White
        Me.TxtToDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtToDate.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtToDate.Location = New System.Drawing.Point(181, 250)
        Me.TxtToDate.MaxLength = 0
        Me.TxtToDate.Name = "TxtToDate"
        Me.TxtToDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtToDate.Size = New System.Drawing.Size(90, 23)
        Me.TxtToDate.TabIndex = 26
        '
        'CmdSetType
        '
        Me.CmdSetType.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSetType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSetType.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdSetType.Font = New System.Drawing.Font("Verdana", 9.51!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSetType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSetType.Location = New System.Drawing.Point(44, 311)
        Me.CmdSetType.Name = "CmdSetType"
        Me.CmdSetType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSetType.Size = New System.Drawing.Size(159, 28)
        Me.CmdSetType.TabIndex = 14
        Me.CmdSetType.Text = "Set Member Type"
        Me.CmdSetType.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CheckOnClick = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(363, 79)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(231, 208)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 6
        '
        'CmdRight
        '
        Me.CmdRight.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRight.Location = New System.Drawing.Point(301, 194)
        Me.CmdRight.Name = "CmdRight"
        Me.CmdRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRight.Size = New System.Drawing.Size(37, 28)
        Me.CmdRight.TabIndex = 5
        Me.CmdRight.Text = ">>"
        Me.CmdRight.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.CheckOnClick = True
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.Location = New System.Drawing.Point(44, 78)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(231, 157)
        Me.List2.TabIndex = 4
        '
        'CmdLeft
        '
        Me.CmdLeft.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLeft.Location = New System.Drawing.Point(301, 133)
        Me.CmdLeft.Name = "CmdLeft"
        Me.CmdLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLeft.Size = New System.Drawing.Size(37, 28)
        Me.CmdLeft.TabIndex = 3
        Me.CmdLeft.Text = "<<"
        Me.CmdLeft.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(69, 254)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(109, 25)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Item Start Date"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(448, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Renewal"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(87, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "This Member's Items"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(423, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Items Available"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.OptTypes)
        Me.Frame4.Controls.Add(Me.OptMembers)
        Me.Frame4.Controls.Add(Me.LstMembers)
        Me.Frame4.Controls.Add(Me.LblType)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(52, 18)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(284, 513)
        Me.Frame4.TabIndex = 0
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Members"
        '
        'OptTypes
        '
        Me.OptTypes.BackColor = System.Drawing.SystemColors.Control
        Me.OptTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTypes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTypes.Location = New System.Drawing.Point(127, 18)
        Me.OptTypes.Name = "OptTypes"
        Me.OptTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTypes.Size = New System.Drawing.Size(124, 28)
        Me.OptTypes.TabIndex = 13
        Me.OptTypes.TabStop = True
        Me.OptTypes.Text = "Member Types"
        Me.OptTypes.UseVisualStyleBackColor = False
        '
        'OptMembers
        '
        Me.OptMembers.BackColor = System.Drawing.SystemColors.Control
        Me.OptMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMembers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMembers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMembers.Location = New System.Drawing.Point(26, 18)
        Me.OptMembers.Name = "OptMembers"
        Me.OptMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMembers.Size = New System.Drawing.Size(105, 28)
        Me.OptMembers.TabIndex = 12
        Me.OptMembers.TabStop = True
        Me.OptMembers.Text = "Members"
        Me.OptMembers.UseVisualStyleBackColor = False
        '
        'LstMembers
        '
        Me.LstMembers.BackColor = System.Drawing.SystemColors.Window
        Me.LstMembers.CheckOnClick = True
        Me.LstMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstMembers.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstMembers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstMembers.Location = New System.Drawing.Point(26, 78)
        Me.LstMembers.Name = "LstMembers"
        Me.LstMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstMembers.Size = New System.Drawing.Size(223, 378)
        Me.LstMembers.Sorted = True
        Me.LstMembers.TabIndex = 1
        '
        'LblType
        '
        Me.LblType.BackColor = System.Drawing.SystemColors.Control
        Me.LblType.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblType.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblType.ForeColor = System.Drawing.SystemColors.Highlight
        Me.LblType.Location = New System.Drawing.Point(61, 52)
        Me.LblType.Name = "LblType"
        Me.LblType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblType.Size = New System.Drawing.Size(169, 20)
        Me.LblType.TabIndex = 15
        Me.LblType.Text = "1"
        '
        'RenewalSetup
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(1045, 643)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenewalSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Renewal Item Lists"
        Me.Frame6.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
