<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterAnnounce
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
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
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents CmbDeath As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents CmbMarriage As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents CmbBirth As System.Windows.Forms.ComboBox
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents OptMember As System.Windows.Forms.RadioButton
	Public WithEvents OptEvent As System.Windows.Forms.RadioButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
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
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.CmbDeath = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.CmbMarriage = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.CmbBirth = New System.Windows.Forms.ComboBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.OptMember = New System.Windows.Forms.RadioButton
		Me.OptEvent = New System.Windows.Forms.RadioButton
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(26, 403)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(581, 72)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(408, 27)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
		Me.Exit_Renamed.TabIndex = 2
		Me.Exit_Renamed.Text = "&OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(71, 27)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(89, 28)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Frame6)
		Me.Frame1.Controls.Add(Me.CmbList3)
		Me.Frame1.Controls.Add(Me.CmbList2)
		Me.Frame1.Controls.Add(Me.CmbList1)
		Me.Frame1.Controls.Add(Me.LblList1)
		Me.Frame1.Controls.Add(Me.LblList2)
		Me.Frame1.Controls.Add(Me.LblList3)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(26, 186)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(581, 201)
		Me.Frame1.TabIndex = 4
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Custom List Filters"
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
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Label3)
		Me.Frame4.Controls.Add(Me.CmbDeath)
		Me.Frame4.Controls.Add(Me.Label2)
		Me.Frame4.Controls.Add(Me.CmbMarriage)
		Me.Frame4.Controls.Add(Me.Label1)
		Me.Frame4.Controls.Add(Me.CmbBirth)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(275, 25)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(332, 137)
		Me.Frame4.TabIndex = 48
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Data Locations"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(31, 96)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(120, 20)
		Me.Label3.TabIndex = 53
		Me.Label3.Text = "Date of Death"
		Me.CmbDeath.BackColor = System.Drawing.SystemColors.Window
		Me.CmbDeath.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbDeath.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbDeath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbDeath.Location = New System.Drawing.Point(182, 93)
		Me.CmbDeath.Name = "CmbDeath"
		Me.CmbDeath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbDeath.Size = New System.Drawing.Size(118, 21)
		Me.CmbDeath.TabIndex = 52
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(31, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(120, 20)
		Me.Label2.TabIndex = 51
		Me.Label2.Text = "Date of Marriage"
		Me.CmbMarriage.BackColor = System.Drawing.SystemColors.Window
		Me.CmbMarriage.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbMarriage.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbMarriage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbMarriage.Location = New System.Drawing.Point(182, 61)
		Me.CmbMarriage.Name = "CmbMarriage"
		Me.CmbMarriage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbMarriage.Size = New System.Drawing.Size(118, 21)
		Me.CmbMarriage.TabIndex = 50
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(31, 33)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(120, 20)
		Me.Label1.TabIndex = 49
		Me.Label1.Text = "Date of Birth"
		Me.CmbBirth.BackColor = System.Drawing.SystemColors.Window
		Me.CmbBirth.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbBirth.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbBirth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbBirth.Location = New System.Drawing.Point(182, 30)
		Me.CmbBirth.Name = "CmbBirth"
		Me.CmbBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbBirth.Size = New System.Drawing.Size(118, 21)
		Me.CmbBirth.TabIndex = 48
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.OptMember)
		Me.GroupBox1.Controls.Add(Me.OptEvent)
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(26, 25)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(219, 137)
		Me.GroupBox1.TabIndex = 49
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Order by"
		Me.OptMember.BackColor = System.Drawing.SystemColors.Control
		Me.OptMember.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptMember.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptMember.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptMember.Location = New System.Drawing.Point(47, 26)
		Me.OptMember.Name = "OptMember"
		Me.OptMember.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptMember.Size = New System.Drawing.Size(158, 26)
		Me.OptMember.TabIndex = 5
		Me.OptMember.TabStop = True
		Me.OptMember.Text = "List by Member Name"
		Me.OptMember.UseVisualStyleBackColor = False
		Me.OptEvent.BackColor = System.Drawing.SystemColors.Control
		Me.OptEvent.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptEvent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptEvent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptEvent.Location = New System.Drawing.Point(48, 58)
		Me.OptEvent.Name = "OptEvent"
		Me.OptEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptEvent.Size = New System.Drawing.Size(168, 24)
		Me.OptEvent.TabIndex = 4
		Me.OptEvent.TabStop = True
		Me.OptEvent.Text = "List by Anniversary Type"
		Me.OptEvent.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(635, 495)
		Me.ControlBox = False
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FilterAnnounce"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Anniversary Options"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
