<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FilterMBGroups
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents ChkQualify As System.Windows.Forms.CheckBox
	Public WithEvents CmbTypes As System.Windows.Forms.ComboBox
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents ChkZero As System.Windows.Forms.CheckBox
	Public WithEvents OptDetail As System.Windows.Forms.RadioButton
	Public WithEvents OptSummary As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents CmbField As System.Windows.Forms.ComboBox
	Public WithEvents CmbCol2 As System.Windows.Forms.ComboBox
	Public WithEvents CmbCol1 As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents OptSortCol2 As System.Windows.Forms.RadioButton
	Public WithEvents OptSortCol1 As System.Windows.Forms.RadioButton
	Public WithEvents OptSortName As System.Windows.Forms.RadioButton
	Public WithEvents OptSortPart As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.ChkRqd = New System.Windows.Forms.CheckBox()
        Me.CmbRqdGroup = New System.Windows.Forms.ComboBox()
        Me.ChkQualify = New System.Windows.Forms.CheckBox()
        Me.CmbTypes = New System.Windows.Forms.ComboBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.ChkZero = New System.Windows.Forms.CheckBox()
        Me.OptDetail = New System.Windows.Forms.RadioButton()
        Me.OptSummary = New System.Windows.Forms.RadioButton()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.CmbCol2 = New System.Windows.Forms.ComboBox()
        Me.CmbCol1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.OptSortCol2 = New System.Windows.Forms.RadioButton()
        Me.OptSortCol1 = New System.Windows.Forms.RadioButton()
        Me.OptSortName = New System.Windows.Forms.RadioButton()
        Me.OptSortPart = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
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
        Me.Frame8.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.ChkRqd)
        Me.Frame8.Controls.Add(Me.CmbRqdGroup)
        Me.Frame8.Controls.Add(Me.ChkQualify)
        Me.Frame8.Controls.Add(Me.CmbTypes)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(52, 207)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(561, 90)
        Me.Frame8.TabIndex = 33
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Meeting Type"
        '
        'ChkRqd
        '
        Me.ChkRqd.BackColor = System.Drawing.SystemColors.Control
        Me.ChkRqd.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRqd.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRqd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRqd.Location = New System.Drawing.Point(333, 52)
        Me.ChkRqd.Name = "ChkRqd"
        Me.ChkRqd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRqd.Size = New System.Drawing.Size(186, 28)
        Me.ChkRqd.TabIndex = 38
        Me.ChkRqd.Text = "This Meeting is Required"
        Me.ChkRqd.UseVisualStyleBackColor = False
        '
        'CmbRqdGroup
        '
        Me.CmbRqdGroup.BackColor = System.Drawing.SystemColors.Window
        Me.CmbRqdGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbRqdGroup.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRqdGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbRqdGroup.Location = New System.Drawing.Point(327, 26)
        Me.CmbRqdGroup.Name = "CmbRqdGroup"
        Me.CmbRqdGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbRqdGroup.Size = New System.Drawing.Size(206, 21)
        Me.CmbRqdGroup.Sorted = True
        Me.CmbRqdGroup.TabIndex = 37
        '
        'ChkQualify
        '
        Me.ChkQualify.BackColor = System.Drawing.SystemColors.Control
        Me.ChkQualify.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkQualify.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkQualify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkQualify.Location = New System.Drawing.Point(44, 52)
        Me.ChkQualify.Name = "ChkQualify"
        Me.ChkQualify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkQualify.Size = New System.Drawing.Size(186, 28)
        Me.ChkQualify.TabIndex = 36
        Me.ChkQualify.Text = "Qualifying Meetings Only"
        Me.ChkQualify.UseVisualStyleBackColor = False
        '
        'CmbTypes
        '
        Me.CmbTypes.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTypes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTypes.Location = New System.Drawing.Point(44, 26)
        Me.CmbTypes.Name = "CmbTypes"
        Me.CmbTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTypes.Size = New System.Drawing.Size(186, 21)
        Me.CmbTypes.Sorted = True
        Me.CmbTypes.TabIndex = 34
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.ChkZero)
        Me.Frame5.Controls.Add(Me.OptDetail)
        Me.Frame5.Controls.Add(Me.OptSummary)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(362, 18)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(251, 177)
        Me.Frame5.TabIndex = 30
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Format Options"
        '
        'ChkZero
        '
        Me.ChkZero.BackColor = System.Drawing.SystemColors.Control
        Me.ChkZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkZero.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkZero.Location = New System.Drawing.Point(58, 125)
        Me.ChkZero.Name = "ChkZero"
        Me.ChkZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkZero.Size = New System.Drawing.Size(186, 28)
        Me.ChkZero.TabIndex = 35
        Me.ChkZero.Text = "Include zero participation"
        Me.ChkZero.UseVisualStyleBackColor = False
        '
        'OptDetail
        '
        Me.OptDetail.BackColor = System.Drawing.SystemColors.Control
        Me.OptDetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptDetail.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptDetail.Location = New System.Drawing.Point(58, 30)
        Me.OptDetail.Name = "OptDetail"
        Me.OptDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptDetail.Size = New System.Drawing.Size(151, 19)
        Me.OptDetail.TabIndex = 32
        Me.OptDetail.TabStop = True
        Me.OptDetail.Text = "Member Details"
        Me.OptDetail.UseVisualStyleBackColor = False
        '
        'OptSummary
        '
        Me.OptSummary.BackColor = System.Drawing.SystemColors.Control
        Me.OptSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSummary.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSummary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSummary.Location = New System.Drawing.Point(58, 64)
        Me.OptSummary.Name = "OptSummary"
        Me.OptSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSummary.Size = New System.Drawing.Size(151, 19)
        Me.OptSummary.TabIndex = 31
        Me.OptSummary.TabStop = True
        Me.OptSummary.Text = "Member Summary"
        Me.OptSummary.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.CmbField)
        Me.Frame7.Controls.Add(Me.CmbCol2)
        Me.Frame7.Controls.Add(Me.CmbCol1)
        Me.Frame7.Controls.Add(Me.Label3)
        Me.Frame7.Controls.Add(Me.Label2)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(52, 311)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(562, 125)
        Me.Frame7.TabIndex = 21
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Custom List and Field Options"
        '
        'CmbField
        '
        Me.CmbField.BackColor = System.Drawing.SystemColors.Window
        Me.CmbField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbField.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbField.Location = New System.Drawing.Point(388, 69)
        Me.CmbField.Name = "CmbField"
        Me.CmbField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbField.Size = New System.Drawing.Size(145, 21)
        Me.CmbField.Sorted = True
        Me.CmbField.TabIndex = 28
        '
        'CmbCol2
        '
        Me.CmbCol2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCol2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCol2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCol2.Location = New System.Drawing.Point(164, 69)
        Me.CmbCol2.Name = "CmbCol2"
        Me.CmbCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCol2.Size = New System.Drawing.Size(145, 21)
        Me.CmbCol2.Sorted = True
        Me.CmbCol2.TabIndex = 25
        '
        'CmbCol1
        '
        Me.CmbCol1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCol1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCol1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCol1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCol1.Location = New System.Drawing.Point(164, 31)
        Me.CmbCol1.Name = "CmbCol1"
        Me.CmbCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCol1.Size = New System.Drawing.Size(145, 21)
        Me.CmbCol1.Sorted = True
        Me.CmbCol1.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(397, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(142, 20)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Custom Field Column"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(41, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 20)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Column 2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(41, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Column 1"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.OptSortCol2)
        Me.Frame4.Controls.Add(Me.OptSortCol1)
        Me.Frame4.Controls.Add(Me.OptSortName)
        Me.Frame4.Controls.Add(Me.OptSortPart)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(52, 18)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(251, 177)
        Me.Frame4.TabIndex = 18
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Sort Options"
        '
        'OptSortCol2
        '
        Me.OptSortCol2.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortCol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortCol2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSortCol2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortCol2.Location = New System.Drawing.Point(58, 129)
        Me.OptSortCol2.Name = "OptSortCol2"
        Me.OptSortCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortCol2.Size = New System.Drawing.Size(185, 19)
        Me.OptSortCol2.TabIndex = 27
        Me.OptSortCol2.TabStop = True
        Me.OptSortCol2.Text = "Sort by Custom Column 2"
        Me.OptSortCol2.UseVisualStyleBackColor = False
        '
        'OptSortCol1
        '
        Me.OptSortCol1.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortCol1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortCol1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSortCol1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortCol1.Location = New System.Drawing.Point(58, 95)
        Me.OptSortCol1.Name = "OptSortCol1"
        Me.OptSortCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortCol1.Size = New System.Drawing.Size(185, 19)
        Me.OptSortCol1.TabIndex = 26
        Me.OptSortCol1.TabStop = True
        Me.OptSortCol1.Text = "Sort by Custom Column 1"
        Me.OptSortCol1.UseVisualStyleBackColor = False
        '
        'OptSortName
        '
        Me.OptSortName.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortName.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSortName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortName.Location = New System.Drawing.Point(58, 30)
        Me.OptSortName.Name = "OptSortName"
        Me.OptSortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortName.Size = New System.Drawing.Size(116, 19)
        Me.OptSortName.TabIndex = 20
        Me.OptSortName.TabStop = True
        Me.OptSortName.Text = "Sort by Name"
        Me.OptSortName.UseVisualStyleBackColor = False
        '
        'OptSortPart
        '
        Me.OptSortPart.BackColor = System.Drawing.SystemColors.Control
        Me.OptSortPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSortPart.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSortPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSortPart.Location = New System.Drawing.Point(58, 61)
        Me.OptSortPart.Name = "OptSortPart"
        Me.OptSortPart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSortPart.Size = New System.Drawing.Size(159, 19)
        Me.OptSortPart.TabIndex = 19
        Me.OptSortPart.TabStop = True
        Me.OptSortPart.Text = "Sort by Participation"
        Me.OptSortPart.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.CmbList3)
        Me.Frame1.Controls.Add(Me.CmbList2)
        Me.Frame1.Controls.Add(Me.CmbList1)
        Me.Frame1.Controls.Add(Me.LblList1)
        Me.Frame1.Controls.Add(Me.LblList2)
        Me.Frame1.Controls.Add(Me.LblList3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(53, 448)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(562, 222)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Report Options"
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
        Me.Frame6.Location = New System.Drawing.Point(142, 27)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(61, 169)
        Me.Frame6.TabIndex = 7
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
        Me.OptNone.TabIndex = 14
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
        Me.Opt1.TabIndex = 10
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
        Me.Opt2.TabIndex = 9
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
        Me.Opt3.TabIndex = 8
        Me.Opt3.TabStop = True
        Me.Opt3.UseVisualStyleBackColor = False
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(221, 124)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(214, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 6
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(221, 89)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(214, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 5
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(221, 53)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(214, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 4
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
        Me.LblList1.Size = New System.Drawing.Size(116, 19)
        Me.LblList1.TabIndex = 13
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
        Me.LblList2.Size = New System.Drawing.Size(125, 19)
        Me.LblList2.TabIndex = 12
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
        Me.LblList3.Size = New System.Drawing.Size(125, 19)
        Me.LblList3.TabIndex = 11
        Me.LblList3.Text = "3"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(52, 681)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(562, 72)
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
        Me.Command1.Location = New System.Drawing.Point(62, 27)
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(416, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'FilterMBGroups
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(667, 779)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterMBGroups"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Options"
        Me.Frame8.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ChkRqd As System.Windows.Forms.CheckBox
    Public WithEvents CmbRqdGroup As System.Windows.Forms.ComboBox
#End Region 
End Class
