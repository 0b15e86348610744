<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventsSetup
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
	Public WithEvents ChkQualify As System.Windows.Forms.CheckBox
	Public WithEvents CmbTypes As System.Windows.Forms.ComboBox
	Public WithEvents TxtDate As System.Windows.Forms.TextBox
	Public WithEvents TxtEventNote As System.Windows.Forms.TextBox
	Public WithEvents CmdSave As System.Windows.Forms.Button
	Public WithEvents CmdNew As System.Windows.Forms.Button
	Public WithEvents CmbEvent As System.Windows.Forms.ComboBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents CmdNone2 As System.Windows.Forms.Button
	Public WithEvents CmdNone1 As System.Windows.Forms.Button
	Public WithEvents CmdAll2 As System.Windows.Forms.Button
	Public WithEvents CmdAll1 As System.Windows.Forms.Button
	Public WithEvents CmdRight As System.Windows.Forms.Button
	Public WithEvents CmdLeft As System.Windows.Forms.Button
	Public WithEvents TxtMemNote As System.Windows.Forms.TextBox
	Public WithEvents List2 As System.Windows.Forms.CheckedListBox
	Public WithEvents List1 As System.Windows.Forms.CheckedListBox
	Public WithEvents LblStatus As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventsSetup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbEvent = New System.Windows.Forms.ComboBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CmdFillList = New System.Windows.Forms.Button
        Me.CmbList1 = New System.Windows.Forms.ComboBox
        Me.CmbList2 = New System.Windows.Forms.ComboBox
        Me.CmbList3 = New System.Windows.Forms.ComboBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Opt3 = New System.Windows.Forms.RadioButton
        Me.Opt2 = New System.Windows.Forms.RadioButton
        Me.Opt1 = New System.Windows.Forms.RadioButton
        Me.OptNone = New System.Windows.Forms.RadioButton
        Me.LblList3 = New System.Windows.Forms.Label
        Me.LblList2 = New System.Windows.Forms.Label
        Me.LblList1 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TxtFreq = New System.Windows.Forms.TextBox
        Me.CmbDayMonths = New System.Windows.Forms.ComboBox
        Me.ChkCalendar = New System.Windows.Forms.CheckBox
        Me.ChkQualify = New System.Windows.Forms.CheckBox
        Me.CmbTypes = New System.Windows.Forms.ComboBox
        Me.TxtDate = New System.Windows.Forms.TextBox
        Me.TxtEventNote = New System.Windows.Forms.TextBox
        Me.CmdSave = New System.Windows.Forms.Button
        Me.CmdNew = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmdNone2 = New System.Windows.Forms.Button
        Me.CmdNone1 = New System.Windows.Forms.Button
        Me.CmdAll2 = New System.Windows.Forms.Button
        Me.CmdAll1 = New System.Windows.Forms.Button
        Me.CmdRight = New System.Windows.Forms.Button
        Me.CmdLeft = New System.Windows.Forms.Button
        Me.TxtMemNote = New System.Windows.Forms.TextBox
        Me.List2 = New System.Windows.Forms.CheckedListBox
        Me.List1 = New System.Windows.Forms.CheckedListBox
        Me.LblStatus = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame3.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbEvent
        '
        Me.CmbEvent.BackColor = System.Drawing.SystemColors.Window
        Me.CmbEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEvent.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEvent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEvent.Location = New System.Drawing.Point(158, 34)
        Me.CmbEvent.Name = "CmbEvent"
        Me.CmbEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEvent.Size = New System.Drawing.Size(284, 21)
        Me.CmbEvent.Sorted = True
        Me.CmbEvent.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.CmbEvent, "Use 'Rename a Group' to change")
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
        Me.Frame3.Location = New System.Drawing.Point(52, 462)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(840, 210)
        Me.Frame3.TabIndex = 2
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Selection Options"
        '
        'CmdFillList
        '
        Me.CmdFillList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFillList.Location = New System.Drawing.Point(63, 160)
        Me.CmdFillList.Name = "CmdFillList"
        Me.CmdFillList.Size = New System.Drawing.Size(152, 26)
        Me.CmdFillList.TabIndex = 26
        Me.CmdFillList.Text = "Fill the Member List"
        Me.CmdFillList.UseVisualStyleBackColor = True
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(441, 43)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(214, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 22
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(441, 79)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(214, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 21
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(441, 114)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(214, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 20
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
        Me.Frame6.Location = New System.Drawing.Point(325, 17)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(66, 169)
        Me.Frame6.TabIndex = 15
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
        Me.Opt3.TabIndex = 19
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
        Me.Opt2.TabIndex = 18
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
        Me.Opt1.TabIndex = 17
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
        Me.OptNone.TabIndex = 16
        Me.OptNone.TabStop = True
        Me.OptNone.UseVisualStyleBackColor = False
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(61, 119)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(231, 19)
        Me.LblList3.TabIndex = 25
        Me.LblList3.Text = "3"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(61, 82)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(222, 19)
        Me.LblList2.TabIndex = 24
        Me.LblList2.Text = "2"
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(61, 43)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(222, 19)
        Me.LblList1.TabIndex = 23
        Me.LblList1.Text = "1"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TxtFreq)
        Me.Frame4.Controls.Add(Me.CmbDayMonths)
        Me.Frame4.Controls.Add(Me.ChkCalendar)
        Me.Frame4.Controls.Add(Me.ChkQualify)
        Me.Frame4.Controls.Add(Me.CmbTypes)
        Me.Frame4.Controls.Add(Me.TxtDate)
        Me.Frame4.Controls.Add(Me.TxtEventNote)
        Me.Frame4.Controls.Add(Me.CmdSave)
        Me.Frame4.Controls.Add(Me.CmdNew)
        Me.Frame4.Controls.Add(Me.CmbEvent)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(52, 18)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(840, 169)
        Me.Frame4.TabIndex = 0
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Group Settings"
        '
        'TxtFreq
        '
        Me.TxtFreq.AcceptsReturn = True
        Me.TxtFreq.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFreq.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFreq.Location = New System.Drawing.Point(699, 121)
        Me.TxtFreq.MaxLength = 0
        Me.TxtFreq.Name = "TxtFreq"
        Me.TxtFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFreq.Size = New System.Drawing.Size(22, 21)
        Me.TxtFreq.TabIndex = 44
        '
        'CmbDayMonths
        '
        Me.CmbDayMonths.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDayMonths.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDayMonths.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDayMonths.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDayMonths.Location = New System.Drawing.Point(728, 121)
        Me.CmbDayMonths.Name = "CmbDayMonths"
        Me.CmbDayMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDayMonths.Size = New System.Drawing.Size(85, 21)
        Me.CmbDayMonths.TabIndex = 43
        '
        'ChkCalendar
        '
        Me.ChkCalendar.BackColor = System.Drawing.SystemColors.Control
        Me.ChkCalendar.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCalendar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCalendar.Location = New System.Drawing.Point(522, 118)
        Me.ChkCalendar.Name = "ChkCalendar"
        Me.ChkCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCalendar.Size = New System.Drawing.Size(171, 26)
        Me.ChkCalendar.TabIndex = 41
        Me.ChkCalendar.Text = "Show on Calendar every"
        Me.ChkCalendar.UseVisualStyleBackColor = False
        '
        'ChkQualify
        '
        Me.ChkQualify.BackColor = System.Drawing.SystemColors.Control
        Me.ChkQualify.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQualify.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkQualify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQualify.Location = New System.Drawing.Point(522, 76)
        Me.ChkQualify.Name = "ChkQualify"
        Me.ChkQualify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQualify.Size = New System.Drawing.Size(143, 28)
        Me.ChkQualify.TabIndex = 40
        Me.ChkQualify.Text = "Qualifying Meeting"
        Me.ChkQualify.UseVisualStyleBackColor = False
        '
        'CmbTypes
        '
        Me.CmbTypes.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTypes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTypes.Location = New System.Drawing.Point(158, 121)
        Me.CmbTypes.Name = "CmbTypes"
        Me.CmbTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTypes.Size = New System.Drawing.Size(196, 21)
        Me.CmbTypes.Sorted = True
        Me.CmbTypes.TabIndex = 39
        '
        'TxtDate
        '
        Me.TxtDate.AcceptsReturn = True
        Me.TxtDate.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDate.Location = New System.Drawing.Point(529, 33)
        Me.TxtDate.MaxLength = 0
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDate.Size = New System.Drawing.Size(108, 21)
        Me.TxtDate.TabIndex = 2
        '
        'TxtEventNote
        '
        Me.TxtEventNote.AcceptsReturn = True
        Me.TxtEventNote.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEventNote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEventNote.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEventNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEventNote.Location = New System.Drawing.Point(158, 80)
        Me.TxtEventNote.MaxLength = 0
        Me.TxtEventNote.Name = "TxtEventNote"
        Me.TxtEventNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEventNote.Size = New System.Drawing.Size(284, 21)
        Me.TxtEventNote.TabIndex = 3
        '
        'CmdSave
        '
        Me.CmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSave.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSave.Location = New System.Drawing.Point(698, 75)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(115, 28)
        Me.CmdSave.TabIndex = 27
        Me.CmdSave.Text = "Save Group"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'CmdNew
        '
        Me.CmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNew.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNew.Location = New System.Drawing.Point(698, 28)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNew.Size = New System.Drawing.Size(115, 28)
        Me.CmdNew.TabIndex = 12
        Me.CmdNew.Text = "New Group"
        Me.CmdNew.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(61, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(88, 20)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Group Type"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(477, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 20)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Date"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(62, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(55, 19)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Notes"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(61, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Group Name"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.CmdNone2)
        Me.Frame1.Controls.Add(Me.CmdNone1)
        Me.Frame1.Controls.Add(Me.CmdAll2)
        Me.Frame1.Controls.Add(Me.CmdAll1)
        Me.Frame1.Controls.Add(Me.CmdRight)
        Me.Frame1.Controls.Add(Me.CmdLeft)
        Me.Frame1.Controls.Add(Me.TxtMemNote)
        Me.Frame1.Controls.Add(Me.List2)
        Me.Frame1.Controls.Add(Me.List1)
        Me.Frame1.Controls.Add(Me.LblStatus)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(52, 199)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(840, 247)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Group Allocation"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(60, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(91, 20)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Member Type"
        '
        'CmdNone2
        '
        Me.CmdNone2.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone2.Location = New System.Drawing.Point(706, 148)
        Me.CmdNone2.Name = "CmdNone2"
        Me.CmdNone2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNone2.Size = New System.Drawing.Size(48, 28)
        Me.CmdNone2.TabIndex = 37
        Me.CmdNone2.Text = "None"
        Me.CmdNone2.UseVisualStyleBackColor = False
        '
        'CmdNone1
        '
        Me.CmdNone1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone1.Location = New System.Drawing.Point(52, 148)
        Me.CmdNone1.Name = "CmdNone1"
        Me.CmdNone1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNone1.Size = New System.Drawing.Size(48, 28)
        Me.CmdNone1.TabIndex = 36
        Me.CmdNone1.Text = "None"
        Me.CmdNone1.UseVisualStyleBackColor = False
        '
        'CmdAll2
        '
        Me.CmdAll2.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll2.Location = New System.Drawing.Point(706, 53)
        Me.CmdAll2.Name = "CmdAll2"
        Me.CmdAll2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll2.Size = New System.Drawing.Size(48, 28)
        Me.CmdAll2.TabIndex = 35
        Me.CmdAll2.Text = "All"
        Me.CmdAll2.UseVisualStyleBackColor = False
        '
        'CmdAll1
        '
        Me.CmdAll1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll1.Location = New System.Drawing.Point(52, 53)
        Me.CmdAll1.Name = "CmdAll1"
        Me.CmdAll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll1.Size = New System.Drawing.Size(48, 28)
        Me.CmdAll1.TabIndex = 34
        Me.CmdAll1.Text = "All"
        Me.CmdAll1.UseVisualStyleBackColor = False
        '
        'CmdRight
        '
        Me.CmdRight.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRight.Location = New System.Drawing.Point(388, 98)
        Me.CmdRight.Name = "CmdRight"
        Me.CmdRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRight.Size = New System.Drawing.Size(37, 28)
        Me.CmdRight.TabIndex = 33
        Me.CmdRight.Text = ">>"
        Me.CmdRight.UseVisualStyleBackColor = False
        '
        'CmdLeft
        '
        Me.CmdLeft.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLeft.Location = New System.Drawing.Point(388, 142)
        Me.CmdLeft.Name = "CmdLeft"
        Me.CmdLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLeft.Size = New System.Drawing.Size(37, 28)
        Me.CmdLeft.TabIndex = 32
        Me.CmdLeft.Text = "<<"
        Me.CmdLeft.UseVisualStyleBackColor = False
        '
        'TxtMemNote
        '
        Me.TxtMemNote.AcceptsReturn = True
        Me.TxtMemNote.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMemNote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMemNote.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMemNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMemNote.Location = New System.Drawing.Point(459, 200)
        Me.TxtMemNote.MaxLength = 0
        Me.TxtMemNote.Name = "TxtMemNote"
        Me.TxtMemNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMemNote.Size = New System.Drawing.Size(295, 21)
        Me.TxtMemNote.TabIndex = 30
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.CheckOnClick = True
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.Location = New System.Drawing.Point(459, 53)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(231, 116)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 13
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CheckOnClick = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(123, 53)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(231, 116)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 7
        '
        'LblStatus
        '
        Me.LblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.LblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStatus.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStatus.Location = New System.Drawing.Point(158, 199)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStatus.Size = New System.Drawing.Size(163, 20)
        Me.LblStatus.TabIndex = 41
        Me.LblStatus.Text = "X"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(385, 199)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Notes"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(123, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Members Available"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(476, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Members in the Group"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(52, 684)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(840, 66)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(655, 26)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 0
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
        Me.Command1.Location = New System.Drawing.Point(78, 26)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'EventsSetup
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(943, 776)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.Name = "EventsSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintain a Group"
        Me.Frame3.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdFillList As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents TxtFreq As System.Windows.Forms.TextBox
    Public WithEvents CmbDayMonths As System.Windows.Forms.ComboBox
    Public WithEvents ChkCalendar As System.Windows.Forms.CheckBox
#End Region
End Class
