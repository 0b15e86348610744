<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterMBCards
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmdNone1 = New System.Windows.Forms.Button()
        Me.CmdAll1 = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.CheckedListBox()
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
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.GroupBoxIdents = New System.Windows.Forms.GroupBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.ChkOne = New System.Windows.Forms.CheckBox()
        Me.TxtIdents = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.OptQRNameNumber = New System.Windows.Forms.RadioButton()
        Me.OptQRNameOnly = New System.Windows.Forms.RadioButton()
        Me.ChkInclQR = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtText = New System.Windows.Forms.TextBox()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.ChkTxt = New System.Windows.Forms.CheckBox()
        Me.ChkMemberOrg = New System.Windows.Forms.CheckBox()
        Me.ChkMemberType = New System.Windows.Forms.CheckBox()
        Me.ChkMemberNo = New System.Windows.Forms.CheckBox()
        Me.ChkMemberPhone = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.OptSave = New System.Windows.Forms.RadioButton()
        Me.OptPrint = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBoxIdents.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.CmdNone1)
        Me.GroupBox1.Controls.Add(Me.CmdAll1)
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(31, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(358, 305)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Members for Cards"
        '
        'CmdNone1
        '
        Me.CmdNone1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone1.Location = New System.Drawing.Point(273, 126)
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
        Me.CmdAll1.Location = New System.Drawing.Point(273, 63)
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
        Me.List1.Location = New System.Drawing.Point(43, 26)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(193, 260)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 7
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
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(31, 346)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(642, 201)
        Me.Frame1.TabIndex = 43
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
        Me.Frame6.Location = New System.Drawing.Point(297, 24)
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
        Me.CmbList3.Location = New System.Drawing.Point(379, 112)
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
        Me.CmbList2.Location = New System.Drawing.Point(379, 80)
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
        Me.CmbList1.Location = New System.Drawing.Point(379, 48)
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
        Me.LblList1.Size = New System.Drawing.Size(167, 17)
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
        Me.LblList2.Size = New System.Drawing.Size(167, 18)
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
        Me.LblList3.Size = New System.Drawing.Size(167, 17)
        Me.LblList3.TabIndex = 18
        Me.LblList3.Text = "3"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(31, 562)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(951, 65)
        Me.Frame2.TabIndex = 42
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(80, 24)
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(789, 24)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'GroupBoxIdents
        '
        Me.GroupBoxIdents.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxIdents.Controls.Add(Me.ChkAll)
        Me.GroupBoxIdents.Controls.Add(Me.ChkOne)
        Me.GroupBoxIdents.Controls.Add(Me.TxtIdents)
        Me.GroupBoxIdents.Controls.Add(Me.Label4)
        Me.GroupBoxIdents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIdents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxIdents.Location = New System.Drawing.Point(699, 346)
        Me.GroupBoxIdents.Name = "GroupBoxIdents"
        Me.GroupBoxIdents.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxIdents.Size = New System.Drawing.Size(283, 201)
        Me.GroupBoxIdents.TabIndex = 44
        Me.GroupBoxIdents.TabStop = False
        Me.GroupBoxIdents.Text = "Identifiers"
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Location = New System.Drawing.Point(80, 80)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(98, 19)
        Me.ChkAll.TabIndex = 45
        Me.ChkAll.Text = "Must have All"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'ChkOne
        '
        Me.ChkOne.AutoSize = True
        Me.ChkOne.Location = New System.Drawing.Point(80, 45)
        Me.ChkOne.Name = "ChkOne"
        Me.ChkOne.Size = New System.Drawing.Size(106, 19)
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
        Me.TxtIdents.Location = New System.Drawing.Point(80, 144)
        Me.TxtIdents.MaxLength = 0
        Me.TxtIdents.Name = "TxtIdents"
        Me.TxtIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIdents.Size = New System.Drawing.Size(152, 22)
        Me.TxtIdents.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(77, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(78, 19)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Identifiers:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.GroupBox3)
        Me.GroupBox5.Controls.Add(Me.GroupBox2)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(418, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(564, 305)
        Me.GroupBox5.TabIndex = 51
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Output Options"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.OptQRNameNumber)
        Me.GroupBox4.Controls.Add(Me.OptQRNameOnly)
        Me.GroupBox4.Controls.Add(Me.ChkInclQR)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(27, 154)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(239, 132)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "QR Code Options"
        '
        'OptQRNameNumber
        '
        Me.OptQRNameNumber.BackColor = System.Drawing.SystemColors.Control
        Me.OptQRNameNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptQRNameNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptQRNameNumber.Location = New System.Drawing.Point(45, 84)
        Me.OptQRNameNumber.Name = "OptQRNameNumber"
        Me.OptQRNameNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptQRNameNumber.Size = New System.Drawing.Size(191, 25)
        Me.OptQRNameNumber.TabIndex = 53
        Me.OptQRNameNumber.TabStop = True
        Me.OptQRNameNumber.Text = "Use Member Name and ID"
        Me.OptQRNameNumber.UseVisualStyleBackColor = False
        '
        'OptQRNameOnly
        '
        Me.OptQRNameOnly.BackColor = System.Drawing.SystemColors.Control
        Me.OptQRNameOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptQRNameOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptQRNameOnly.Location = New System.Drawing.Point(45, 53)
        Me.OptQRNameOnly.Name = "OptQRNameOnly"
        Me.OptQRNameOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptQRNameOnly.Size = New System.Drawing.Size(164, 25)
        Me.OptQRNameOnly.TabIndex = 52
        Me.OptQRNameOnly.TabStop = True
        Me.OptQRNameOnly.Text = "Use Member Name Only"
        Me.OptQRNameOnly.UseVisualStyleBackColor = False
        '
        'ChkInclQR
        '
        Me.ChkInclQR.AutoSize = True
        Me.ChkInclQR.Location = New System.Drawing.Point(45, 29)
        Me.ChkInclQR.Name = "ChkInclQR"
        Me.ChkInclQR.Size = New System.Drawing.Size(129, 19)
        Me.ChkInclQR.TabIndex = 51
        Me.ChkInclQR.Text = "Include a QR Code"
        Me.ChkInclQR.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.TxtText)
        Me.GroupBox3.Controls.Add(Me.TxtTitle)
        Me.GroupBox3.Controls.Add(Me.ChkTxt)
        Me.GroupBox3.Controls.Add(Me.ChkMemberOrg)
        Me.GroupBox3.Controls.Add(Me.ChkMemberType)
        Me.GroupBox3.Controls.Add(Me.ChkMemberNo)
        Me.GroupBox3.Controls.Add(Me.ChkMemberPhone)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(298, 26)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(228, 260)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Card Options"
        '
        'TxtText
        '
        Me.TxtText.AcceptsReturn = True
        Me.TxtText.BackColor = System.Drawing.Color.White
        Me.TxtText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtText.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtText.Location = New System.Drawing.Point(63, 198)
        Me.TxtText.MaxLength = 0
        Me.TxtText.Name = "TxtText"
        Me.TxtText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtText.Size = New System.Drawing.Size(130, 22)
        Me.TxtText.TabIndex = 57
        '
        'TxtTitle
        '
        Me.TxtTitle.AcceptsReturn = True
        Me.TxtTitle.BackColor = System.Drawing.Color.White
        Me.TxtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTitle.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTitle.Location = New System.Drawing.Point(63, 170)
        Me.TxtTitle.MaxLength = 0
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTitle.Size = New System.Drawing.Size(130, 22)
        Me.TxtTitle.TabIndex = 56
        '
        'ChkTxt
        '
        Me.ChkTxt.AutoSize = True
        Me.ChkTxt.Location = New System.Drawing.Point(45, 145)
        Me.ChkTxt.Name = "ChkTxt"
        Me.ChkTxt.Size = New System.Drawing.Size(148, 19)
        Me.ChkTxt.TabIndex = 55
        Me.ChkTxt.Text = "Include Following Text"
        Me.ChkTxt.UseVisualStyleBackColor = True
        '
        'ChkMemberOrg
        '
        Me.ChkMemberOrg.AutoSize = True
        Me.ChkMemberOrg.Location = New System.Drawing.Point(45, 117)
        Me.ChkMemberOrg.Name = "ChkMemberOrg"
        Me.ChkMemberOrg.Size = New System.Drawing.Size(139, 19)
        Me.ChkMemberOrg.TabIndex = 54
        Me.ChkMemberOrg.Text = "Include Organisation"
        Me.ChkMemberOrg.UseVisualStyleBackColor = True
        '
        'ChkMemberType
        '
        Me.ChkMemberType.AutoSize = True
        Me.ChkMemberType.Location = New System.Drawing.Point(45, 29)
        Me.ChkMemberType.Name = "ChkMemberType"
        Me.ChkMemberType.Size = New System.Drawing.Size(145, 19)
        Me.ChkMemberType.TabIndex = 53
        Me.ChkMemberType.Text = "Include Member Type"
        Me.ChkMemberType.UseVisualStyleBackColor = True
        '
        'ChkMemberNo
        '
        Me.ChkMemberNo.AutoSize = True
        Me.ChkMemberNo.Location = New System.Drawing.Point(45, 58)
        Me.ChkMemberNo.Name = "ChkMemberNo"
        Me.ChkMemberNo.Size = New System.Drawing.Size(164, 19)
        Me.ChkMemberNo.TabIndex = 52
        Me.ChkMemberNo.Text = "Include Member Number"
        Me.ChkMemberNo.UseVisualStyleBackColor = True
        '
        'ChkMemberPhone
        '
        Me.ChkMemberPhone.AutoSize = True
        Me.ChkMemberPhone.Location = New System.Drawing.Point(45, 88)
        Me.ChkMemberPhone.Name = "ChkMemberPhone"
        Me.ChkMemberPhone.Size = New System.Drawing.Size(155, 19)
        Me.ChkMemberPhone.TabIndex = 51
        Me.ChkMemberPhone.Text = "Include Member Phone"
        Me.ChkMemberPhone.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.OptSave)
        Me.GroupBox2.Controls.Add(Me.OptPrint)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(27, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(239, 104)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output Options"
        '
        'OptSave
        '
        Me.OptSave.BackColor = System.Drawing.SystemColors.Control
        Me.OptSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSave.Location = New System.Drawing.Point(45, 58)
        Me.OptSave.Name = "OptSave"
        Me.OptSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSave.Size = New System.Drawing.Size(164, 25)
        Me.OptSave.TabIndex = 49
        Me.OptSave.TabStop = True
        Me.OptSave.Text = "Save each Card to a File"
        Me.OptSave.UseVisualStyleBackColor = False
        '
        'OptPrint
        '
        Me.OptPrint.BackColor = System.Drawing.SystemColors.Control
        Me.OptPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPrint.Location = New System.Drawing.Point(47, 25)
        Me.OptPrint.Name = "OptPrint"
        Me.OptPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPrint.Size = New System.Drawing.Size(111, 25)
        Me.OptPrint.TabIndex = 48
        Me.OptPrint.TabStop = True
        Me.OptPrint.Text = "Print Cards"
        Me.OptPrint.UseVisualStyleBackColor = False
        '
        'FilterMBCards
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(1023, 646)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBoxIdents)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterMBCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Card Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.GroupBoxIdents.ResumeLayout(False)
        Me.GroupBoxIdents.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#Disable Warning BC40000
    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents CmdNone1 As Button
    Public WithEvents CmdAll1 As Button
    Public WithEvents List1 As CheckedListBox
    Public WithEvents Frame1 As GroupBox
    Friend WithEvents CmdFillList As Button
    Public WithEvents Frame6 As GroupBox
    Public WithEvents OptNone As RadioButton
    Public WithEvents Opt1 As RadioButton
    Public WithEvents Opt2 As RadioButton
    Public WithEvents Opt3 As RadioButton
    Public WithEvents CmbList3 As ComboBox
    Public WithEvents CmbList2 As ComboBox
    Public WithEvents CmbList1 As ComboBox
    Public WithEvents LblList1 As Label
    Public WithEvents LblList2 As Label
    Public WithEvents LblList3 As Label
    Public WithEvents Frame2 As GroupBox
    Public WithEvents Command1 As Button
    Public WithEvents Exit_Renamed As Button
    Public WithEvents GroupBoxIdents As GroupBox
    Friend WithEvents ChkAll As CheckBox
    Friend WithEvents ChkOne As CheckBox
    Public WithEvents TxtIdents As TextBox
    Public WithEvents Label4 As Label
    Public WithEvents GroupBox5 As GroupBox
    Public WithEvents GroupBox4 As GroupBox
    Public WithEvents OptQRNameNumber As RadioButton
    Public WithEvents OptQRNameOnly As RadioButton
    Friend WithEvents ChkInclQR As CheckBox
    Public WithEvents GroupBox3 As GroupBox
    Friend WithEvents ChkMemberType As CheckBox
    Friend WithEvents ChkMemberNo As CheckBox
    Friend WithEvents ChkMemberPhone As CheckBox
    Public WithEvents GroupBox2 As GroupBox
    Public WithEvents OptSave As RadioButton
    Public WithEvents OptPrint As RadioButton
    Friend WithEvents ChkMemberOrg As CheckBox
    Public WithEvents TxtText As TextBox
    Public WithEvents TxtTitle As TextBox
    Friend WithEvents ChkTxt As CheckBox
#Enable Warning BC40000
End Class
