<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class IdentifierGroups
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Txt6 As System.Windows.Forms.TextBox
	Public WithEvents Txt5 As System.Windows.Forms.TextBox
	Public WithEvents Txt4 As System.Windows.Forms.TextBox
	Public WithEvents Txt3 As System.Windows.Forms.TextBox
	Public WithEvents Txt6Lbl As System.Windows.Forms.TextBox
	Public WithEvents Txt5Lbl As System.Windows.Forms.TextBox
	Public WithEvents Txt4Lbl As System.Windows.Forms.TextBox
	Public WithEvents Txt3Lbl As System.Windows.Forms.TextBox
	Public WithEvents Txt2 As System.Windows.Forms.TextBox
	Public WithEvents Txt2Lbl As System.Windows.Forms.TextBox
	Public WithEvents Txt1 As System.Windows.Forms.TextBox
	Public WithEvents Txt1Lbl As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents FrameItems As System.Windows.Forms.GroupBox
	Public WithEvents CmdOkay As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IdentifierGroups))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameItems = New System.Windows.Forms.GroupBox()
        Me.Txt6 = New System.Windows.Forms.TextBox()
        Me.Txt5 = New System.Windows.Forms.TextBox()
        Me.Txt4 = New System.Windows.Forms.TextBox()
        Me.Txt3 = New System.Windows.Forms.TextBox()
        Me.Txt6Lbl = New System.Windows.Forms.TextBox()
        Me.Txt5Lbl = New System.Windows.Forms.TextBox()
        Me.Txt4Lbl = New System.Windows.Forms.TextBox()
        Me.Txt3Lbl = New System.Windows.Forms.TextBox()
        Me.Txt2 = New System.Windows.Forms.TextBox()
        Me.Txt2Lbl = New System.Windows.Forms.TextBox()
        Me.Txt1 = New System.Windows.Forms.TextBox()
        Me.Txt1Lbl = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.FrameItems.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameItems
        '
        Me.FrameItems.BackColor = System.Drawing.SystemColors.Control
        Me.FrameItems.Controls.Add(Me.Txt6)
        Me.FrameItems.Controls.Add(Me.Txt5)
        Me.FrameItems.Controls.Add(Me.Txt4)
        Me.FrameItems.Controls.Add(Me.Txt3)
        Me.FrameItems.Controls.Add(Me.Txt6Lbl)
        Me.FrameItems.Controls.Add(Me.Txt5Lbl)
        Me.FrameItems.Controls.Add(Me.Txt4Lbl)
        Me.FrameItems.Controls.Add(Me.Txt3Lbl)
        Me.FrameItems.Controls.Add(Me.Txt2)
        Me.FrameItems.Controls.Add(Me.Txt2Lbl)
        Me.FrameItems.Controls.Add(Me.Txt1)
        Me.FrameItems.Controls.Add(Me.Txt1Lbl)
        Me.FrameItems.Controls.Add(Me.Label1)
        Me.FrameItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameItems.Location = New System.Drawing.Point(48, 16)
        Me.FrameItems.Name = "FrameItems"
        Me.FrameItems.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameItems.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameItems.Size = New System.Drawing.Size(441, 345)
        Me.FrameItems.TabIndex = 3
        Me.FrameItems.TabStop = False
        Me.FrameItems.Text = "Identifier Groups"
        '
        'Txt6
        '
        Me.Txt6.AcceptsReturn = True
        Me.Txt6.BackColor = System.Drawing.SystemColors.Window
        Me.Txt6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt6.Location = New System.Drawing.Point(200, 280)
        Me.Txt6.MaxLength = 0
        Me.Txt6.Name = "Txt6"
        Me.Txt6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt6.Size = New System.Drawing.Size(217, 22)
        Me.Txt6.TabIndex = 15
        '
        'Txt5
        '
        Me.Txt5.AcceptsReturn = True
        Me.Txt5.BackColor = System.Drawing.SystemColors.Window
        Me.Txt5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt5.Location = New System.Drawing.Point(200, 240)
        Me.Txt5.MaxLength = 0
        Me.Txt5.Name = "Txt5"
        Me.Txt5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt5.Size = New System.Drawing.Size(217, 22)
        Me.Txt5.TabIndex = 14
        '
        'Txt4
        '
        Me.Txt4.AcceptsReturn = True
        Me.Txt4.BackColor = System.Drawing.SystemColors.Window
        Me.Txt4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt4.Location = New System.Drawing.Point(200, 200)
        Me.Txt4.MaxLength = 0
        Me.Txt4.Name = "Txt4"
        Me.Txt4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt4.Size = New System.Drawing.Size(217, 22)
        Me.Txt4.TabIndex = 13
        '
        'Txt3
        '
        Me.Txt3.AcceptsReturn = True
        Me.Txt3.BackColor = System.Drawing.SystemColors.Window
        Me.Txt3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt3.Location = New System.Drawing.Point(200, 160)
        Me.Txt3.MaxLength = 0
        Me.Txt3.Name = "Txt3"
        Me.Txt3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt3.Size = New System.Drawing.Size(217, 22)
        Me.Txt3.TabIndex = 12
        '
        'Txt6Lbl
        '
        Me.Txt6Lbl.AcceptsReturn = True
        Me.Txt6Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt6Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt6Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt6Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt6Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt6Lbl.Location = New System.Drawing.Point(32, 280)
        Me.Txt6Lbl.MaxLength = 0
        Me.Txt6Lbl.Name = "Txt6Lbl"
        Me.Txt6Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt6Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt6Lbl.TabIndex = 11
        '
        'Txt5Lbl
        '
        Me.Txt5Lbl.AcceptsReturn = True
        Me.Txt5Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt5Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt5Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt5Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt5Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt5Lbl.Location = New System.Drawing.Point(32, 240)
        Me.Txt5Lbl.MaxLength = 0
        Me.Txt5Lbl.Name = "Txt5Lbl"
        Me.Txt5Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt5Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt5Lbl.TabIndex = 10
        '
        'Txt4Lbl
        '
        Me.Txt4Lbl.AcceptsReturn = True
        Me.Txt4Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt4Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt4Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt4Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt4Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt4Lbl.Location = New System.Drawing.Point(32, 200)
        Me.Txt4Lbl.MaxLength = 0
        Me.Txt4Lbl.Name = "Txt4Lbl"
        Me.Txt4Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt4Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt4Lbl.TabIndex = 9
        '
        'Txt3Lbl
        '
        Me.Txt3Lbl.AcceptsReturn = True
        Me.Txt3Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt3Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt3Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt3Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt3Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt3Lbl.Location = New System.Drawing.Point(32, 160)
        Me.Txt3Lbl.MaxLength = 0
        Me.Txt3Lbl.Name = "Txt3Lbl"
        Me.Txt3Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt3Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt3Lbl.TabIndex = 8
        '
        'Txt2
        '
        Me.Txt2.AcceptsReturn = True
        Me.Txt2.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt2.Location = New System.Drawing.Point(200, 120)
        Me.Txt2.MaxLength = 0
        Me.Txt2.Name = "Txt2"
        Me.Txt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt2.Size = New System.Drawing.Size(217, 22)
        Me.Txt2.TabIndex = 7
        '
        'Txt2Lbl
        '
        Me.Txt2Lbl.AcceptsReturn = True
        Me.Txt2Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt2Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt2Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt2Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt2Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt2Lbl.Location = New System.Drawing.Point(32, 120)
        Me.Txt2Lbl.MaxLength = 0
        Me.Txt2Lbl.Name = "Txt2Lbl"
        Me.Txt2Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt2Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt2Lbl.TabIndex = 6
        '
        'Txt1
        '
        Me.Txt1.AcceptsReturn = True
        Me.Txt1.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt1.Location = New System.Drawing.Point(200, 80)
        Me.Txt1.MaxLength = 0
        Me.Txt1.Name = "Txt1"
        Me.Txt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt1.Size = New System.Drawing.Size(217, 22)
        Me.Txt1.TabIndex = 5
        '
        'Txt1Lbl
        '
        Me.Txt1Lbl.AcceptsReturn = True
        Me.Txt1Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Txt1Lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt1Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt1Lbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt1Lbl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt1Lbl.Location = New System.Drawing.Point(32, 80)
        Me.Txt1Lbl.MaxLength = 0
        Me.Txt1Lbl.Name = "Txt1Lbl"
        Me.Txt1Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt1Lbl.Size = New System.Drawing.Size(137, 22)
        Me.Txt1Lbl.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(56, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(345, 33)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Enter a Title for each Group and then enter the Identifiers belonging to each Gro" &
    "up."
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CmdOkay)
        Me.Frame2.Controls.Add(Me.Cancel)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(40, 376)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(449, 65)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'CmdOkay
        '
        Me.CmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOkay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOkay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOkay.Location = New System.Drawing.Point(304, 20)
        Me.CmdOkay.Name = "CmdOkay"
        Me.CmdOkay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOkay.Size = New System.Drawing.Size(74, 30)
        Me.CmdOkay.TabIndex = 2
        Me.CmdOkay.Text = "&OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(64, 20)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(74, 30)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "C&ancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'IdentifierGroups
        '
        Me.AcceptButton = Me.CmdOkay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(540, 470)
        Me.Controls.Add(Me.FrameItems)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IdentifierGroups"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Identifier Groups"
        Me.FrameItems.ResumeLayout(False)
        Me.FrameItems.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
