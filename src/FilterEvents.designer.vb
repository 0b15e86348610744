<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterEvents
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
	Public WithEvents CmbCol1 As System.Windows.Forms.ComboBox
    Public WithEvents CmbCol2 As System.Windows.Forms.ComboBox
    Public WithEvents CmbField As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents OptEventSeq As System.Windows.Forms.RadioButton
	Public WithEvents OptName As System.Windows.Forms.RadioButton
	Public WithEvents OptPrtSeq As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents ChkEmail As System.Windows.Forms.CheckBox
	Public WithEvents ChkDouble As System.Windows.Forms.CheckBox
	Public WithEvents ChkNotes As System.Windows.Forms.CheckBox
	Public WithEvents ChkPhone As System.Windows.Forms.CheckBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CmbEvent As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterEvents))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.CmbCol3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbCol1 = New System.Windows.Forms.ComboBox()
        Me.CmbCol2 = New System.Windows.Forms.ComboBox()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.OptEventSeq = New System.Windows.Forms.RadioButton()
        Me.OptName = New System.Windows.Forms.RadioButton()
        Me.OptPrtSeq = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkEmail = New System.Windows.Forms.CheckBox()
        Me.ChkDouble = New System.Windows.Forms.CheckBox()
        Me.ChkNotes = New System.Windows.Forms.CheckBox()
        Me.ChkPhone = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.CmbEvent = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame7.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.CmbCol3)
        Me.Frame7.Controls.Add(Me.Label5)
        Me.Frame7.Controls.Add(Me.CmbCol1)
        Me.Frame7.Controls.Add(Me.CmbCol2)
        Me.Frame7.Controls.Add(Me.CmbField)
        Me.Frame7.Controls.Add(Me.Label4)
        Me.Frame7.Controls.Add(Me.Label2)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(52, 242)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(567, 151)
        Me.Frame7.TabIndex = 18
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Custom List and Field Options"
        '
        'CmbCol3
        '
        Me.CmbCol3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCol3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCol3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCol3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCol3.Location = New System.Drawing.Point(164, 105)
        Me.CmbCol3.Name = "CmbCol3"
        Me.CmbCol3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCol3.Size = New System.Drawing.Size(145, 21)
        Me.CmbCol3.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(59, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(85, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Column 3"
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
        Me.CmbCol1.TabIndex = 21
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
        Me.CmbCol2.TabIndex = 20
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
        Me.CmbField.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(59, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(85, 20)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Column 1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(59, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 20)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Column 2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(391, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(142, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Custom Field Column"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.OptEventSeq)
        Me.Frame5.Controls.Add(Me.OptName)
        Me.Frame5.Controls.Add(Me.OptPrtSeq)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(52, 409)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(568, 64)
        Me.Frame5.TabIndex = 13
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Sort Options"
        '
        'OptEventSeq
        '
        Me.OptEventSeq.BackColor = System.Drawing.SystemColors.Control
        Me.OptEventSeq.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptEventSeq.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEventSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptEventSeq.Location = New System.Drawing.Point(387, 30)
        Me.OptEventSeq.Name = "OptEventSeq"
        Me.OptEventSeq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptEventSeq.Size = New System.Drawing.Size(164, 19)
        Me.OptEventSeq.TabIndex = 17
        Me.OptEventSeq.TabStop = True
        Me.OptEventSeq.Text = "Group Print Sequence"
        Me.OptEventSeq.UseVisualStyleBackColor = False
        '
        'OptName
        '
        Me.OptName.BackColor = System.Drawing.SystemColors.Control
        Me.OptName.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptName.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptName.Location = New System.Drawing.Point(53, 30)
        Me.OptName.Name = "OptName"
        Me.OptName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptName.Size = New System.Drawing.Size(134, 19)
        Me.OptName.TabIndex = 15
        Me.OptName.TabStop = True
        Me.OptName.Text = "Member Name"
        Me.OptName.UseVisualStyleBackColor = False
        '
        'OptPrtSeq
        '
        Me.OptPrtSeq.BackColor = System.Drawing.SystemColors.Control
        Me.OptPrtSeq.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPrtSeq.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPrtSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPrtSeq.Location = New System.Drawing.Point(193, 30)
        Me.OptPrtSeq.Name = "OptPrtSeq"
        Me.OptPrtSeq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPrtSeq.Size = New System.Drawing.Size(196, 19)
        Me.OptPrtSeq.TabIndex = 14
        Me.OptPrtSeq.TabStop = True
        Me.OptPrtSeq.Text = "Member Print Sequence"
        Me.OptPrtSeq.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkEmail)
        Me.Frame1.Controls.Add(Me.ChkDouble)
        Me.Frame1.Controls.Add(Me.ChkNotes)
        Me.Frame1.Controls.Add(Me.ChkPhone)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(52, 121)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(567, 110)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Format Options"
        '
        'ChkEmail
        '
        Me.ChkEmail.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkEmail.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkEmail.Location = New System.Drawing.Point(325, 29)
        Me.ChkEmail.Name = "ChkEmail"
        Me.ChkEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkEmail.Size = New System.Drawing.Size(214, 19)
        Me.ChkEmail.TabIndex = 16
        Me.ChkEmail.Text = "Members Email Address"
        Me.ChkEmail.UseVisualStyleBackColor = False
        '
        'ChkDouble
        '
        Me.ChkDouble.BackColor = System.Drawing.SystemColors.Control
        Me.ChkDouble.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkDouble.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDouble.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDouble.Location = New System.Drawing.Point(325, 64)
        Me.ChkDouble.Name = "ChkDouble"
        Me.ChkDouble.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkDouble.Size = New System.Drawing.Size(161, 19)
        Me.ChkDouble.TabIndex = 12
        Me.ChkDouble.Text = "Double Spacing"
        Me.ChkDouble.UseVisualStyleBackColor = False
        '
        'ChkNotes
        '
        Me.ChkNotes.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNotes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNotes.Location = New System.Drawing.Point(92, 62)
        Me.ChkNotes.Name = "ChkNotes"
        Me.ChkNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNotes.Size = New System.Drawing.Size(161, 19)
        Me.ChkNotes.TabIndex = 11
        Me.ChkNotes.Text = "Members Notes"
        Me.ChkNotes.UseVisualStyleBackColor = False
        '
        'ChkPhone
        '
        Me.ChkPhone.BackColor = System.Drawing.SystemColors.Control
        Me.ChkPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkPhone.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPhone.Location = New System.Drawing.Point(92, 27)
        Me.ChkPhone.Name = "ChkPhone"
        Me.ChkPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkPhone.Size = New System.Drawing.Size(169, 19)
        Me.ChkPhone.TabIndex = 10
        Me.ChkPhone.Text = "Member's Phone"
        Me.ChkPhone.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(53, 489)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(567, 72)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(407, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 5
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(62, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CmbEvent)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(53, 18)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(567, 90)
        Me.Frame4.TabIndex = 0
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Groups"
        '
        'CmbEvent
        '
        Me.CmbEvent.BackColor = System.Drawing.SystemColors.Window
        Me.CmbEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEvent.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEvent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEvent.Location = New System.Drawing.Point(221, 36)
        Me.CmbEvent.Name = "CmbEvent"
        Me.CmbEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEvent.Size = New System.Drawing.Size(284, 21)
        Me.CmbEvent.Sorted = True
        Me.CmbEvent.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(71, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(134, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select a Group"
        '
        'FilterEvents
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(674, 590)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.Name = "FilterEvents"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Options"
        Me.Frame7.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CmbCol3 As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
#End Region
End Class
