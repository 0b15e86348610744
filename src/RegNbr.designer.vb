<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegNbr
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents CmdOkay As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TxtKeyBox As System.Windows.Forms.TextBox
	Public WithEvents TxtOwner As System.Windows.Forms.TextBox
	Public WithEvents LblValid As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegNbr))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.LblReg = New System.Windows.Forms.Label()
        Me.LblVersionDate = New System.Windows.Forms.Label()
        Me.LblVersionNbr = New System.Windows.Forms.Label()
        Me.LblExpires = New System.Windows.Forms.Label()
        Me.LblRegistered = New System.Windows.Forms.Label()
        Me.cmdValidateX = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKeyBox = New System.Windows.Forms.TextBox()
        Me.TxtOwner = New System.Windows.Forms.TextBox()
        Me.LblValid = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.CmdOkay)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(45, 363)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(498, 90)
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
        Me.Command1.Location = New System.Drawing.Point(53, 30)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 37)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'CmdOkay
        '
        Me.CmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOkay.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOkay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOkay.Location = New System.Drawing.Point(361, 30)
        Me.CmdOkay.Name = "CmdOkay"
        Me.CmdOkay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOkay.Size = New System.Drawing.Size(72, 37)
        Me.CmdOkay.TabIndex = 4
        Me.CmdOkay.Text = "OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.LblReg)
        Me.Frame1.Controls.Add(Me.LblVersionDate)
        Me.Frame1.Controls.Add(Me.LblVersionNbr)
        Me.Frame1.Controls.Add(Me.LblExpires)
        Me.Frame1.Controls.Add(Me.LblRegistered)
        Me.Frame1.Controls.Add(Me.cmdValidateX)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.TxtKeyBox)
        Me.Frame1.Controls.Add(Me.TxtOwner)
        Me.Frame1.Controls.Add(Me.LblValid)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(45, 18)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(498, 325)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'LblReg
        '
        Me.LblReg.BackColor = System.Drawing.SystemColors.Control
        Me.LblReg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblReg.Font = New System.Drawing.Font("Arial", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblReg.ForeColor = System.Drawing.Color.Black
        Me.LblReg.Location = New System.Drawing.Point(90, 210)
        Me.LblReg.Name = "LblReg"
        Me.LblReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblReg.Size = New System.Drawing.Size(275, 20)
        Me.LblReg.TabIndex = 22
        Me.LblReg.Text = "UNREGISTERED !"
        Me.LblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblVersionDate
        '
        Me.LblVersionDate.BackColor = System.Drawing.SystemColors.Control
        Me.LblVersionDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVersionDate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersionDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblVersionDate.Location = New System.Drawing.Point(324, 27)
        Me.LblVersionDate.Name = "LblVersionDate"
        Me.LblVersionDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblVersionDate.Size = New System.Drawing.Size(125, 28)
        Me.LblVersionDate.TabIndex = 21
        '
        'LblVersionNbr
        '
        Me.LblVersionNbr.BackColor = System.Drawing.SystemColors.Control
        Me.LblVersionNbr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVersionNbr.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersionNbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblVersionNbr.Location = New System.Drawing.Point(196, 27)
        Me.LblVersionNbr.Name = "LblVersionNbr"
        Me.LblVersionNbr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblVersionNbr.Size = New System.Drawing.Size(90, 28)
        Me.LblVersionNbr.TabIndex = 20
        '
        'LblExpires
        '
        Me.LblExpires.BackColor = System.Drawing.SystemColors.Control
        Me.LblExpires.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblExpires.Font = New System.Drawing.Font("Arial", 8.830189!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExpires.ForeColor = System.Drawing.Color.Purple
        Me.LblExpires.Location = New System.Drawing.Point(251, 277)
        Me.LblExpires.Name = "LblExpires"
        Me.LblExpires.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblExpires.Size = New System.Drawing.Size(182, 20)
        Me.LblExpires.TabIndex = 19
        '
        'LblRegistered
        '
        Me.LblRegistered.BackColor = System.Drawing.SystemColors.Control
        Me.LblRegistered.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblRegistered.Font = New System.Drawing.Font("Arial", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRegistered.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRegistered.Location = New System.Drawing.Point(90, 277)
        Me.LblRegistered.Name = "LblRegistered"
        Me.LblRegistered.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblRegistered.Size = New System.Drawing.Size(155, 20)
        Me.LblRegistered.TabIndex = 18
        '
        'cmdValidateX
        '
        Me.cmdValidateX.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValidateX.Location = New System.Drawing.Point(34, 144)
        Me.cmdValidateX.Name = "cmdValidateX"
        Me.cmdValidateX.Size = New System.Drawing.Size(121, 32)
        Me.cmdValidateX.TabIndex = 14
        Me.cmdValidateX.Text = "Validate Key"
        Me.cmdValidateX.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(54, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(144, 28)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Membership Version"
        '
        'TxtKeyBox
        '
        Me.TxtKeyBox.AcceptsReturn = True
        Me.TxtKeyBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TxtKeyBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtKeyBox.Font = New System.Drawing.Font("Verdana", 10.18868!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtKeyBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtKeyBox.Location = New System.Drawing.Point(195, 96)
        Me.TxtKeyBox.MaxLength = 0
        Me.TxtKeyBox.Name = "TxtKeyBox"
        Me.TxtKeyBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtKeyBox.Size = New System.Drawing.Size(212, 24)
        Me.TxtKeyBox.TabIndex = 7
        '
        'TxtOwner
        '
        Me.TxtOwner.AcceptsReturn = True
        Me.TxtOwner.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtOwner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOwner.Enabled = False
        Me.TxtOwner.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.18868!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOwner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOwner.Location = New System.Drawing.Point(72, 233)
        Me.TxtOwner.MaxLength = 0
        Me.TxtOwner.Name = "TxtOwner"
        Me.TxtOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOwner.Size = New System.Drawing.Size(328, 23)
        Me.TxtOwner.TabIndex = 2
        Me.TxtOwner.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblValid
        '
        Me.LblValid.BackColor = System.Drawing.SystemColors.Control
        Me.LblValid.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblValid.Font = New System.Drawing.Font("Verdana", 9.51!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblValid.Location = New System.Drawing.Point(186, 149)
        Me.LblValid.Name = "LblValid"
        Me.LblValid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblValid.Size = New System.Drawing.Size(275, 28)
        Me.LblValid.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(54, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(99, 28)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Lock Number"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(195, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(90, 28)
        Me.Label2.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(54, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(99, 28)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Key Number"
        '
        'RegNbr
        '
        Me.AcceptButton = Me.CmdOkay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(588, 476)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegNbr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

	End Sub
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents LblExpires As System.Windows.Forms.Label
	Public WithEvents LblRegistered As System.Windows.Forms.Label
	Public WithEvents LblVersionDate As System.Windows.Forms.Label
	Public WithEvents LblVersionNbr As System.Windows.Forms.Label
	Public WithEvents LblReg As System.Windows.Forms.Label
	Friend WithEvents cmdValidateX As Button
#End Region 
End Class
