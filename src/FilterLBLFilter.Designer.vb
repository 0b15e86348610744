<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterLBLFilter
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents OptNone As System.Windows.Forms.RadioButton
    Public WithEvents Opt1 As System.Windows.Forms.RadioButton
    Public WithEvents Opt2 As System.Windows.Forms.RadioButton
    Public WithEvents Opt3 As System.Windows.Forms.RadioButton
    Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents LblList1 As System.Windows.Forms.Label
    Public WithEvents LblList2 As System.Windows.Forms.Label
    Public WithEvents LblList3 As System.Windows.Forms.Label
    Friend WithEvents CmdFillList As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdNone1 As System.Windows.Forms.Button
    Public WithEvents CmdAll1 As System.Windows.Forms.Button
    Public WithEvents List1 As System.Windows.Forms.CheckedListBox
    Public WithEvents OptExclAss As System.Windows.Forms.RadioButton
	Public WithEvents OptInclAss As System.Windows.Forms.RadioButton
    Public WithEvents GroupBoxIdents As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOne As System.Windows.Forms.CheckBox
    Public WithEvents TxtIdents As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdFillList = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.OptNone = New System.Windows.Forms.RadioButton()
        Me.Opt1 = New System.Windows.Forms.RadioButton()
        Me.Opt2 = New System.Windows.Forms.RadioButton()
        Me.Opt3 = New System.Windows.Forms.RadioButton()
        Me.CmbList3 = New System.Windows.Forms.ComboBox()
        Me.CmbList2 = New System.Windows.Forms.ComboBox()
        Me.CmbList1 = New System.Windows.Forms.ComboBox()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptExclAss = New System.Windows.Forms.RadioButton()
        Me.OptInclAss = New System.Windows.Forms.RadioButton()
        Me.CmdNone1 = New System.Windows.Forms.Button()
        Me.CmdAll1 = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
        Me.GroupBoxIdents = New System.Windows.Forms.GroupBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.ChkOne = New System.Windows.Forms.CheckBox()
        Me.TxtIdents = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxIdents.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(33, 544)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(750, 65)
        Me.Frame2.TabIndex = 38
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(584, 24)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmdFillList)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.CmbList3)
        Me.Frame1.Controls.Add(Me.CmbList2)
        Me.Frame1.Controls.Add(Me.CmbList1)
        Me.Frame1.Controls.Add(Me.LblList1)
        Me.Frame1.Controls.Add(Me.LblList2)
        Me.Frame1.Controls.Add(Me.LblList3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(33, 328)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(528, 201)
        Me.Frame1.TabIndex = 39
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Custom Lists"
        '
        'CmdFillList
        '
        Me.CmdFillList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFillList.Location = New System.Drawing.Point(19, 147)
        Me.CmdFillList.Name = "CmdFillList"
        Me.CmdFillList.Size = New System.Drawing.Size(152, 26)
        Me.CmdFillList.TabIndex = 27
        Me.CmdFillList.Text = "Refresh the Member List"
        Me.CmdFillList.UseVisualStyleBackColor = True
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
        Me.Frame6.Location = New System.Drawing.Point(215, 20)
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
        Me.OptNone.Location = New System.Drawing.Point(27, 120)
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
        Me.Opt1.Location = New System.Drawing.Point(27, 21)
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
        Me.Opt2.Location = New System.Drawing.Point(27, 56)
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
        Me.Opt3.Location = New System.Drawing.Point(27, 88)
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
        Me.CmbList3.Location = New System.Drawing.Point(297, 108)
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
        Me.CmbList2.Location = New System.Drawing.Point(297, 76)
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
        Me.CmbList1.Location = New System.Drawing.Point(297, 44)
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
        Me.LblList1.Size = New System.Drawing.Size(121, 17)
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
        Me.LblList2.Size = New System.Drawing.Size(121, 17)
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
        Me.LblList3.Size = New System.Drawing.Size(121, 17)
        Me.LblList3.TabIndex = 18
        Me.LblList3.Text = "3"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.OptExclAss)
        Me.GroupBox1.Controls.Add(Me.OptInclAss)
        Me.GroupBox1.Controls.Add(Me.CmdNone1)
        Me.GroupBox1.Controls.Add(Me.CmdAll1)
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(32, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(751, 286)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Members for Labels"
        '
        'OptExclAss
        '
        Me.OptExclAss.BackColor = System.Drawing.SystemColors.Control
        Me.OptExclAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptExclAss.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptExclAss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptExclAss.Location = New System.Drawing.Point(42, 226)
        Me.OptExclAss.Name = "OptExclAss"
        Me.OptExclAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptExclAss.Size = New System.Drawing.Size(139, 19)
        Me.OptExclAss.TabIndex = 38
        Me.OptExclAss.TabStop = True
        Me.OptExclAss.Text = "Exclude Associates"
        Me.OptExclAss.UseVisualStyleBackColor = False
        '
        'OptInclAss
        '
        Me.OptInclAss.BackColor = System.Drawing.SystemColors.Control
        Me.OptInclAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptInclAss.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptInclAss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptInclAss.Location = New System.Drawing.Point(42, 191)
        Me.OptInclAss.Name = "OptInclAss"
        Me.OptInclAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptInclAss.Size = New System.Drawing.Size(151, 19)
        Me.OptInclAss.TabIndex = 37
        Me.OptInclAss.TabStop = True
        Me.OptInclAss.Text = "Include Associates"
        Me.OptInclAss.UseVisualStyleBackColor = False
        '
        'CmdNone1
        '
        Me.CmdNone1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone1.Location = New System.Drawing.Point(526, 154)
        Me.CmdNone1.Name = "CmdNone1"
        Me.CmdNone1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNone1.Size = New System.Drawing.Size(48, 28)
        Me.CmdNone1.TabIndex = 36
        Me.CmdNone1.Text = "None"
        Me.CmdNone1.UseVisualStyleBackColor = False
        '
        'CmdAll1
        '
        Me.CmdAll1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll1.Location = New System.Drawing.Point(526, 91)
        Me.CmdAll1.Name = "CmdAll1"
        Me.CmdAll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll1.Size = New System.Drawing.Size(48, 28)
        Me.CmdAll1.TabIndex = 34
        Me.CmdAll1.Text = "All"
        Me.CmdAll1.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CheckOnClick = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Location = New System.Drawing.Point(298, 33)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(193, 228)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 7
        '
        'GroupBoxIdents
        '
        Me.GroupBoxIdents.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxIdents.Controls.Add(Me.ChkAll)
        Me.GroupBoxIdents.Controls.Add(Me.ChkOne)
        Me.GroupBoxIdents.Controls.Add(Me.TxtIdents)
        Me.GroupBoxIdents.Controls.Add(Me.Label4)
        Me.GroupBoxIdents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIdents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxIdents.Location = New System.Drawing.Point(590, 328)
        Me.GroupBoxIdents.Name = "GroupBoxIdents"
        Me.GroupBoxIdents.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxIdents.Size = New System.Drawing.Size(193, 201)
        Me.GroupBoxIdents.TabIndex = 41
        Me.GroupBoxIdents.TabStop = False
        Me.GroupBoxIdents.Text = "Identifiers"
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Location = New System.Drawing.Point(27, 69)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(90, 17)
        Me.ChkAll.TabIndex = 45
        Me.ChkAll.Text = "Must have All"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'ChkOne
        '
        Me.ChkOne.AutoSize = True
        Me.ChkOne.Location = New System.Drawing.Point(27, 37)
        Me.ChkOne.Name = "ChkOne"
        Me.ChkOne.Size = New System.Drawing.Size(95, 17)
        Me.ChkOne.TabIndex = 44
        Me.ChkOne.Text = "One is enough"
        Me.ChkOne.UseVisualStyleBackColor = True
        '
        'TxtIdents
        '
        Me.TxtIdents.AcceptsReturn = True
        Me.TxtIdents.BackColor = System.Drawing.Color.White
        Me.TxtIdents.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIdents.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtIdents.Location = New System.Drawing.Point(86, 100)
        Me.TxtIdents.MaxLength = 0
        Me.TxtIdents.Name = "TxtIdents"
        Me.TxtIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIdents.Size = New System.Drawing.Size(71, 22)
        Me.TxtIdents.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(79, 19)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Identifiers"
        '
        'FilterLBLFilter
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(813, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxIdents)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterLBLFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member List"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBoxIdents.ResumeLayout(False)
        Me.GroupBoxIdents.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
