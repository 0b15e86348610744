<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterDateQ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
    Public WithEvents Opt3 As System.Windows.Forms.RadioButton
    Public WithEvents Opt2 As System.Windows.Forms.RadioButton
    Public WithEvents Opt1 As System.Windows.Forms.RadioButton
    Public WithEvents OptNone As System.Windows.Forms.RadioButton
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents OptSortGroup3 As System.Windows.Forms.RadioButton
    Public WithEvents OptSortGroup2 As System.Windows.Forms.RadioButton
    Public WithEvents OptSortGroup1 As System.Windows.Forms.RadioButton
    Public WithEvents OptSortNone As System.Windows.Forms.RadioButton
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents LblList3 As System.Windows.Forms.Label
    Public WithEvents LblList2 As System.Windows.Forms.Label
    Public WithEvents LblList1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OptTime As System.Windows.Forms.RadioButton
    Public WithEvents OptName As System.Windows.Forms.RadioButton
    Public WithEvents OptNbr As System.Windows.Forms.RadioButton
    Public WithEvents OptType As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents OptFld3 As System.Windows.Forms.RadioButton
    Public WithEvents OptFld1 As System.Windows.Forms.RadioButton
    Public WithEvents OptFld2 As System.Windows.Forms.RadioButton
    Public WithEvents FrameAddr As System.Windows.Forms.GroupBox
    Public WithEvents ChkSortDate As System.Windows.Forms.CheckBox
    Public WithEvents TxtToDate As System.Windows.Forms.TextBox
    Public WithEvents OptIncr As System.Windows.Forms.RadioButton
    Public WithEvents OptDecr As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterDateQ))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CmbList1 = New System.Windows.Forms.ComboBox
        Me.CmbList2 = New System.Windows.Forms.ComboBox
        Me.CmbList3 = New System.Windows.Forms.ComboBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Opt3 = New System.Windows.Forms.RadioButton
        Me.Opt2 = New System.Windows.Forms.RadioButton
        Me.Opt1 = New System.Windows.Forms.RadioButton
        Me.OptNone = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.OptSortGroup3 = New System.Windows.Forms.RadioButton
        Me.OptSortGroup2 = New System.Windows.Forms.RadioButton
        Me.OptSortGroup1 = New System.Windows.Forms.RadioButton
        Me.OptSortNone = New System.Windows.Forms.RadioButton
        Me.LblList3 = New System.Windows.Forms.Label
        Me.LblList2 = New System.Windows.Forms.Label
        Me.LblList1 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.OptTime = New System.Windows.Forms.RadioButton
        Me.OptName = New System.Windows.Forms.RadioButton
        Me.OptNbr = New System.Windows.Forms.RadioButton
        Me.OptType = New System.Windows.Forms.RadioButton
        Me.FrameAddr = New System.Windows.Forms.GroupBox
        Me.OptFld3 = New System.Windows.Forms.RadioButton
        Me.OptFld1 = New System.Windows.Forms.RadioButton
        Me.OptFld2 = New System.Windows.Forms.RadioButton
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ChkSortDate = New System.Windows.Forms.CheckBox
        Me.TxtToDate = New System.Windows.Forms.TextBox
        Me.OptIncr = New System.Windows.Forms.RadioButton
        Me.OptDecr = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkEmail = New System.Windows.Forms.CheckBox
        Me.ChkSplitDate = New System.Windows.Forms.CheckBox
        Me.ChkContact = New System.Windows.Forms.CheckBox
        Me.InclAddress = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OptNumbers = New System.Windows.Forms.RadioButton
        Me.OptSuffix = New System.Windows.Forms.RadioButton
        Me.CmbMonths = New System.Windows.Forms.ComboBox
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameAddr.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(53, 595)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(845, 72)
        Me.Frame2.TabIndex = 25
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(692, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 27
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
        Me.Command1.Location = New System.Drawing.Point(62, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 26
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmbList1)
        Me.Frame1.Controls.Add(Me.CmbList2)
        Me.Frame1.Controls.Add(Me.CmbList3)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.Frame5)
        Me.Frame1.Controls.Add(Me.LblList3)
        Me.Frame1.Controls.Add(Me.LblList2)
        Me.Frame1.Controls.Add(Me.LblList1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(53, 362)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(845, 222)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Report Options"
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(332, 49)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(214, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 21
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(332, 85)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(214, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 20
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(332, 120)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(214, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 19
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
        Me.Frame6.Location = New System.Drawing.Point(253, 23)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(63, 169)
        Me.Frame6.TabIndex = 14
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
        Me.Opt3.TabIndex = 18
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
        Me.Opt2.TabIndex = 17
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
        Me.Opt1.TabIndex = 16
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
        Me.OptNone.TabIndex = 15
        Me.OptNone.TabStop = True
        Me.OptNone.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.OptSortGroup3)
        Me.Frame5.Controls.Add(Me.OptSortGroup2)
        Me.Frame5.Controls.Add(Me.OptSortGroup1)
        Me.Frame5.Controls.Add(Me.OptSortNone)
        Me.Frame5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(571, 23)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(73, 169)
        Me.Frame5.TabIndex = 9
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Sort by"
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
        Me.OptSortGroup3.TabIndex = 13
        Me.OptSortGroup3.TabStop = True
        Me.OptSortGroup3.UseVisualStyleBackColor = False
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
        Me.OptSortGroup2.TabIndex = 12
        Me.OptSortGroup2.TabStop = True
        Me.OptSortGroup2.UseVisualStyleBackColor = False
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
        Me.OptSortGroup1.TabIndex = 11
        Me.OptSortGroup1.TabStop = True
        Me.OptSortGroup1.UseVisualStyleBackColor = False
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
        Me.OptSortNone.TabIndex = 10
        Me.OptSortNone.TabStop = True
        Me.OptSortNone.UseVisualStyleBackColor = False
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
        Me.LblList3.Size = New System.Drawing.Size(199, 20)
        Me.LblList3.TabIndex = 24
        Me.LblList3.Text = "3"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(18, 88)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(188, 20)
        Me.LblList2.TabIndex = 23
        Me.LblList2.Text = "2"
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
        Me.LblList1.Size = New System.Drawing.Size(211, 20)
        Me.LblList1.TabIndex = 22
        Me.LblList1.Text = "1"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.OptTime)
        Me.Frame4.Controls.Add(Me.OptName)
        Me.Frame4.Controls.Add(Me.OptNbr)
        Me.Frame4.Controls.Add(Me.OptType)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(53, 175)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(316, 169)
        Me.Frame4.TabIndex = 4
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Sort Options"
        '
        'OptTime
        '
        Me.OptTime.BackColor = System.Drawing.SystemColors.Control
        Me.OptTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTime.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTime.Location = New System.Drawing.Point(62, 130)
        Me.OptTime.Name = "OptTime"
        Me.OptTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTime.Size = New System.Drawing.Size(196, 19)
        Me.OptTime.TabIndex = 29
        Me.OptTime.TabStop = True
        Me.OptTime.Text = "Sort by Date Query result"
        Me.OptTime.UseVisualStyleBackColor = False
        '
        'OptName
        '
        Me.OptName.BackColor = System.Drawing.SystemColors.Control
        Me.OptName.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptName.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptName.Location = New System.Drawing.Point(62, 64)
        Me.OptName.Name = "OptName"
        Me.OptName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptName.Size = New System.Drawing.Size(196, 19)
        Me.OptName.TabIndex = 7
        Me.OptName.TabStop = True
        Me.OptName.Text = "Sort by Card Name"
        Me.OptName.UseVisualStyleBackColor = False
        '
        'OptNbr
        '
        Me.OptNbr.BackColor = System.Drawing.SystemColors.Control
        Me.OptNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNbr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptNbr.Location = New System.Drawing.Point(62, 30)
        Me.OptNbr.Name = "OptNbr"
        Me.OptNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNbr.Size = New System.Drawing.Size(196, 19)
        Me.OptNbr.TabIndex = 6
        Me.OptNbr.TabStop = True
        Me.OptNbr.Text = "Sort by Card ID"
        Me.OptNbr.UseVisualStyleBackColor = False
        '
        'OptType
        '
        Me.OptType.BackColor = System.Drawing.SystemColors.Control
        Me.OptType.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptType.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptType.Location = New System.Drawing.Point(62, 98)
        Me.OptType.Name = "OptType"
        Me.OptType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptType.Size = New System.Drawing.Size(196, 19)
        Me.OptType.TabIndex = 5
        Me.OptType.TabStop = True
        Me.OptType.Text = "Sort by Member Type"
        Me.OptType.UseVisualStyleBackColor = False
        '
        'FrameAddr
        '
        Me.FrameAddr.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAddr.Controls.Add(Me.OptFld3)
        Me.FrameAddr.Controls.Add(Me.OptFld1)
        Me.FrameAddr.Controls.Add(Me.OptFld2)
        Me.FrameAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAddr.Location = New System.Drawing.Point(397, 12)
        Me.FrameAddr.Name = "FrameAddr"
        Me.FrameAddr.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAddr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAddr.Size = New System.Drawing.Size(269, 144)
        Me.FrameAddr.TabIndex = 1
        Me.FrameAddr.TabStop = False
        Me.FrameAddr.Text = "Custom Field Options"
        '
        'OptFld3
        '
        Me.OptFld3.BackColor = System.Drawing.SystemColors.Control
        Me.OptFld3.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFld3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFld3.Location = New System.Drawing.Point(61, 104)
        Me.OptFld3.Name = "OptFld3"
        Me.OptFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptFld3.Size = New System.Drawing.Size(165, 19)
        Me.OptFld3.TabIndex = 28
        Me.OptFld3.TabStop = True
        Me.OptFld3.Text = "Use Custom Field 3"
        Me.OptFld3.UseVisualStyleBackColor = False
        '
        'OptFld1
        '
        Me.OptFld1.BackColor = System.Drawing.SystemColors.Control
        Me.OptFld1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFld1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFld1.Location = New System.Drawing.Point(61, 35)
        Me.OptFld1.Name = "OptFld1"
        Me.OptFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptFld1.Size = New System.Drawing.Size(165, 19)
        Me.OptFld1.TabIndex = 3
        Me.OptFld1.TabStop = True
        Me.OptFld1.Text = "Use Custom Field 1"
        Me.OptFld1.UseVisualStyleBackColor = False
        '
        'OptFld2
        '
        Me.OptFld2.BackColor = System.Drawing.SystemColors.Control
        Me.OptFld2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFld2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFld2.Location = New System.Drawing.Point(61, 69)
        Me.OptFld2.Name = "OptFld2"
        Me.OptFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptFld2.Size = New System.Drawing.Size(165, 19)
        Me.OptFld2.TabIndex = 2
        Me.OptFld2.TabStop = True
        Me.OptFld2.Text = "Use Custom Field 2"
        Me.OptFld2.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.ChkSortDate)
        Me.Frame3.Controls.Add(Me.TxtToDate)
        Me.Frame3.Controls.Add(Me.OptIncr)
        Me.Frame3.Controls.Add(Me.OptDecr)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(53, 12)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(316, 144)
        Me.Frame3.TabIndex = 0
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Date Query  Options"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(213, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "dd/mm/yyyy"
        '
        'ChkSortDate
        '
        Me.ChkSortDate.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSortDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSortDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSortDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSortDate.Location = New System.Drawing.Point(29, 65)
        Me.ChkSortDate.Name = "ChkSortDate"
        Me.ChkSortDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSortDate.Size = New System.Drawing.Size(99, 28)
        Me.ChkSortDate.TabIndex = 35
        Me.ChkSortDate.Text = "Sort results"
        Me.ChkSortDate.UseVisualStyleBackColor = False
        '
        'TxtToDate
        '
        Me.TxtToDate.AcceptsReturn = True
        Me.TxtToDate.BackColor = System.Drawing.Color.White
        Me.TxtToDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtToDate.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtToDate.Location = New System.Drawing.Point(119, 31)
        Me.TxtToDate.MaxLength = 0
        Me.TxtToDate.Name = "TxtToDate"
        Me.TxtToDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtToDate.Size = New System.Drawing.Size(87, 22)
        Me.TxtToDate.TabIndex = 34
        '
        'OptIncr
        '
        Me.OptIncr.BackColor = System.Drawing.SystemColors.Control
        Me.OptIncr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptIncr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptIncr.Location = New System.Drawing.Point(131, 65)
        Me.OptIncr.Name = "OptIncr"
        Me.OptIncr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptIncr.Size = New System.Drawing.Size(105, 23)
        Me.OptIncr.TabIndex = 32
        Me.OptIncr.TabStop = True
        Me.OptIncr.Text = "Increasing"
        Me.OptIncr.UseVisualStyleBackColor = False
        '
        'OptDecr
        '
        Me.OptDecr.BackColor = System.Drawing.SystemColors.Control
        Me.OptDecr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptDecr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptDecr.Location = New System.Drawing.Point(131, 99)
        Me.OptDecr.Name = "OptDecr"
        Me.OptDecr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptDecr.Size = New System.Drawing.Size(105, 24)
        Me.OptDecr.TabIndex = 31
        Me.OptDecr.TabStop = True
        Me.OptDecr.Text = "Decreasing"
        Me.OptDecr.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Enter a date"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.ChkEmail)
        Me.GroupBox1.Controls.Add(Me.ChkSplitDate)
        Me.GroupBox1.Controls.Add(Me.ChkContact)
        Me.GroupBox1.Controls.Add(Me.InclAddress)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(397, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(269, 169)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'ChkEmail
        '
        Me.ChkEmail.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkEmail.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkEmail.Location = New System.Drawing.Point(61, 94)
        Me.ChkEmail.Name = "ChkEmail"
        Me.ChkEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkEmail.Size = New System.Drawing.Size(165, 28)
        Me.ChkEmail.TabIndex = 35
        Me.ChkEmail.Text = "Include Email Address"
        Me.ChkEmail.UseVisualStyleBackColor = False
        '
        'ChkSplitDate
        '
        Me.ChkSplitDate.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSplitDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSplitDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSplitDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSplitDate.Location = New System.Drawing.Point(61, 126)
        Me.ChkSplitDate.Name = "ChkSplitDate"
        Me.ChkSplitDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSplitDate.Size = New System.Drawing.Size(165, 28)
        Me.ChkSplitDate.TabIndex = 34
        Me.ChkSplitDate.Text = "Include a Split Date"
        Me.ChkSplitDate.UseVisualStyleBackColor = False
        '
        'ChkContact
        '
        Me.ChkContact.BackColor = System.Drawing.SystemColors.Control
        Me.ChkContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkContact.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkContact.Location = New System.Drawing.Point(61, 60)
        Me.ChkContact.Name = "ChkContact"
        Me.ChkContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkContact.Size = New System.Drawing.Size(165, 28)
        Me.ChkContact.TabIndex = 33
        Me.ChkContact.Text = "Include Contact Name"
        Me.ChkContact.UseVisualStyleBackColor = False
        '
        'InclAddress
        '
        Me.InclAddress.BackColor = System.Drawing.SystemColors.Control
        Me.InclAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.InclAddress.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InclAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InclAddress.Location = New System.Drawing.Point(61, 26)
        Me.InclAddress.Name = "InclAddress"
        Me.InclAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InclAddress.Size = New System.Drawing.Size(165, 28)
        Me.InclAddress.TabIndex = 32
        Me.InclAddress.Text = "Include the Address"
        Me.InclAddress.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.OptNumbers)
        Me.GroupBox2.Controls.Add(Me.OptSuffix)
        Me.GroupBox2.Controls.Add(Me.CmbMonths)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(694, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(204, 169)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Date Options"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(53, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Select a Month"
        '
        'OptNumbers
        '
        Me.OptNumbers.BackColor = System.Drawing.SystemColors.Control
        Me.OptNumbers.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNumbers.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNumbers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptNumbers.Location = New System.Drawing.Point(48, 64)
        Me.OptNumbers.Name = "OptNumbers"
        Me.OptNumbers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNumbers.Size = New System.Drawing.Size(117, 19)
        Me.OptNumbers.TabIndex = 40
        Me.OptNumbers.TabStop = True
        Me.OptNumbers.Text = "Use Numbers"
        Me.OptNumbers.UseVisualStyleBackColor = False
        '
        'OptSuffix
        '
        Me.OptSuffix.BackColor = System.Drawing.SystemColors.Control
        Me.OptSuffix.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSuffix.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSuffix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSuffix.Location = New System.Drawing.Point(48, 30)
        Me.OptSuffix.Name = "OptSuffix"
        Me.OptSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSuffix.Size = New System.Drawing.Size(118, 19)
        Me.OptSuffix.TabIndex = 39
        Me.OptSuffix.TabStop = True
        Me.OptSuffix.Text = "Use Text"
        Me.OptSuffix.UseVisualStyleBackColor = False
        '
        'CmbMonths
        '
        Me.CmbMonths.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMonths.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMonths.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMonths.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMonths.Location = New System.Drawing.Point(48, 126)
        Me.CmbMonths.Name = "CmbMonths"
        Me.CmbMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMonths.Size = New System.Drawing.Size(118, 21)
        Me.CmbMonths.TabIndex = 38
        '
        'FilterDateQ
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(942, 695)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.FrameAddr)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 26)
        Me.Name = "FilterDateQ"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Date Query Options"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameAddr.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents InclAddress As System.Windows.Forms.CheckBox
    Public WithEvents ChkSplitDate As System.Windows.Forms.CheckBox
    Public WithEvents ChkContact As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents CmbMonths As System.Windows.Forms.ComboBox
    Public WithEvents OptNumbers As System.Windows.Forms.RadioButton
    Public WithEvents OptSuffix As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ChkEmail As System.Windows.Forms.CheckBox
End Class
