<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FilterEmail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmdNone1 = New System.Windows.Forms.Button()
        Me.CmdAll1 = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdFillList = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Chk3 = New System.Windows.Forms.CheckBox()
        Me.Chk2 = New System.Windows.Forms.CheckBox()
        Me.Chk1 = New System.Windows.Forms.CheckBox()
        Me.CmbList3 = New System.Windows.Forms.ComboBox()
        Me.CmbList2 = New System.Windows.Forms.ComboBox()
        Me.CmbList1 = New System.Windows.Forms.ComboBox()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.IdentFrame = New System.Windows.Forms.GroupBox()
        Me.OptAll = New System.Windows.Forms.RadioButton()
        Me.OptOne = New System.Windows.Forms.RadioButton()
        Me.TxtIdents = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmbGroups = New System.Windows.Forms.ComboBox()
        Me.OptGroup = New System.Windows.Forms.RadioButton()
        Me.OptMembers = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.IdentFrame.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.CmdNone1)
        Me.GroupBox1.Controls.Add(Me.CmdAll1)
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(520, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(306, 450)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Members to Email"
        '
        'CmdNone1
        '
        Me.CmdNone1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone1.Location = New System.Drawing.Point(241, 83)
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
        Me.CmdAll1.Location = New System.Drawing.Point(241, 27)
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
        Me.List1.Location = New System.Drawing.Point(37, 27)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(186, 388)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 7
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(32, 490)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(794, 65)
        Me.Frame2.TabIndex = 41
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(72, 24)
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(631, 24)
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
        Me.Frame1.Location = New System.Drawing.Point(32, 273)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(455, 200)
        Me.Frame1.TabIndex = 42
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Custom Lists"
        '
        'CmdFillList
        '
        Me.CmdFillList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFillList.Location = New System.Drawing.Point(254, 157)
        Me.CmdFillList.Name = "CmdFillList"
        Me.CmdFillList.Size = New System.Drawing.Size(152, 26)
        Me.CmdFillList.TabIndex = 38
        Me.CmdFillList.Text = "Refresh the Member List"
        Me.CmdFillList.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Chk3)
        Me.Frame6.Controls.Add(Me.Chk2)
        Me.Frame6.Controls.Add(Me.Chk1)
        Me.Frame6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(172, 26)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(66, 131)
        Me.Frame6.TabIndex = 10
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Select"
        '
        'Chk3
        '
        Me.Chk3.BackColor = System.Drawing.SystemColors.Control
        Me.Chk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk3.Location = New System.Drawing.Point(27, 90)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk3.Size = New System.Drawing.Size(23, 19)
        Me.Chk3.TabIndex = 45
        Me.Chk3.UseVisualStyleBackColor = False
        '
        'Chk2
        '
        Me.Chk2.BackColor = System.Drawing.SystemColors.Control
        Me.Chk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk2.Location = New System.Drawing.Point(27, 58)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk2.Size = New System.Drawing.Size(23, 19)
        Me.Chk2.TabIndex = 44
        Me.Chk2.UseVisualStyleBackColor = False
        '
        'Chk1
        '
        Me.Chk1.BackColor = System.Drawing.SystemColors.Control
        Me.Chk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk1.Location = New System.Drawing.Point(27, 26)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk1.Size = New System.Drawing.Size(23, 19)
        Me.Chk1.TabIndex = 43
        Me.Chk1.UseVisualStyleBackColor = False
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(254, 114)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(160, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 9
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(254, 82)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(160, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 8
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(254, 50)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(160, 21)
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
        Me.LblList1.Size = New System.Drawing.Size(136, 23)
        Me.LblList1.TabIndex = 20
        Me.LblList1.Text = "1"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(16, 80)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(136, 13)
        Me.LblList2.TabIndex = 19
        Me.LblList2.Text = "2"
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(16, 110)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(136, 20)
        Me.LblList3.TabIndex = 18
        Me.LblList3.Text = "3"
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
        Me.IdentFrame.Location = New System.Drawing.Point(32, 138)
        Me.IdentFrame.Name = "IdentFrame"
        Me.IdentFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.IdentFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdentFrame.Size = New System.Drawing.Size(455, 111)
        Me.IdentFrame.TabIndex = 47
        Me.IdentFrame.TabStop = False
        Me.IdentFrame.Text = "Identifiers"
        '
        'OptAll
        '
        Me.OptAll.BackColor = System.Drawing.SystemColors.Control
        Me.OptAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAll.Location = New System.Drawing.Point(320, 17)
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
        Me.OptOne.Location = New System.Drawing.Point(196, 17)
        Me.OptOne.Name = "OptOne"
        Me.OptOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptOne.Size = New System.Drawing.Size(106, 28)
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
        Me.TxtIdents.Location = New System.Drawing.Point(172, 62)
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
        Me.Label1.Location = New System.Drawing.Point(44, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(122, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Select Identifiers"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.OptMembers)
        Me.GroupBox2.Controls.Add(Me.CmbGroups)
        Me.GroupBox2.Controls.Add(Me.OptGroup)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(32, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(455, 99)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Members"
        '
        'CmbGroups
        '
        Me.CmbGroups.BackColor = System.Drawing.SystemColors.Window
        Me.CmbGroups.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbGroups.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbGroups.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbGroups.Location = New System.Drawing.Point(168, 56)
        Me.CmbGroups.Name = "CmbGroups"
        Me.CmbGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbGroups.Size = New System.Drawing.Size(240, 21)
        Me.CmbGroups.Sorted = True
        Me.CmbGroups.TabIndex = 51
        '
        'OptGroup
        '
        Me.OptGroup.BackColor = System.Drawing.SystemColors.Control
        Me.OptGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptGroup.Location = New System.Drawing.Point(196, 24)
        Me.OptGroup.Name = "OptGroup"
        Me.OptGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptGroup.Size = New System.Drawing.Size(135, 19)
        Me.OptGroup.TabIndex = 50
        Me.OptGroup.TabStop = True
        Me.OptGroup.Text = "Select a Group"
        Me.OptGroup.UseVisualStyleBackColor = False
        '
        'OptMembers
        '
        Me.OptMembers.BackColor = System.Drawing.SystemColors.Control
        Me.OptMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMembers.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMembers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptMembers.Location = New System.Drawing.Point(55, 24)
        Me.OptMembers.Name = "OptMembers"
        Me.OptMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMembers.Size = New System.Drawing.Size(135, 19)
        Me.OptMembers.TabIndex = 52
        Me.OptMembers.TabStop = True
        Me.OptMembers.Text = "Select Members"
        Me.OptMembers.UseVisualStyleBackColor = False
        '
        'FilterEmail
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(861, 580)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.IdentFrame)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Email Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.IdentFrame.ResumeLayout(False)
        Me.IdentFrame.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents CmdNone1 As System.Windows.Forms.Button
    Public WithEvents CmdAll1 As System.Windows.Forms.Button
    Public WithEvents List1 As System.Windows.Forms.CheckedListBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents LblList1 As System.Windows.Forms.Label
    Public WithEvents LblList2 As System.Windows.Forms.Label
    Public WithEvents LblList3 As System.Windows.Forms.Label
    Public WithEvents IdentFrame As System.Windows.Forms.GroupBox
    Public WithEvents OptAll As System.Windows.Forms.RadioButton
    Public WithEvents OptOne As System.Windows.Forms.RadioButton
    Public WithEvents TxtIdents As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdFillList As System.Windows.Forms.Button
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Chk3 As System.Windows.Forms.CheckBox
    Public WithEvents Chk2 As System.Windows.Forms.CheckBox
    Public WithEvents Chk1 As System.Windows.Forms.CheckBox
    Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents OptMembers As System.Windows.Forms.RadioButton
    Public WithEvents CmbGroups As System.Windows.Forms.ComboBox
    Public WithEvents OptGroup As System.Windows.Forms.RadioButton
End Class
