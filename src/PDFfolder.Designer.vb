<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PDFfolder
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
	Public WithEvents CmdDisplay As System.Windows.Forms.Button
	Public WithEvents txtPDFFile As System.Windows.Forms.TextBox
	Public WithEvents CmdBrsData As System.Windows.Forms.Button
	Public WithEvents _lblStep3_4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PDFfolder))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.CmdDisplay = New System.Windows.Forms.Button()
		Me.txtPDFFile = New System.Windows.Forms.TextBox()
		Me.CmdBrsData = New System.Windows.Forms.Button()
		Me._lblStep3_4 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Exit_Renamed = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.CmdDisplay)
		Me.Frame1.Controls.Add(Me.txtPDFFile)
		Me.Frame1.Controls.Add(Me.CmdBrsData)
		Me.Frame1.Controls.Add(Me._lblStep3_4)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(48, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(505, 161)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		'
		'CmdDisplay
		'
		Me.CmdDisplay.BackColor = System.Drawing.SystemColors.Control
		Me.CmdDisplay.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdDisplay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdDisplay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdDisplay.Location = New System.Drawing.Point(176, 96)
		Me.CmdDisplay.Name = "CmdDisplay"
		Me.CmdDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdDisplay.Size = New System.Drawing.Size(145, 26)
		Me.CmdDisplay.TabIndex = 7
		Me.CmdDisplay.Text = "Display the PDF file"
		Me.CmdDisplay.UseVisualStyleBackColor = False
		'
		'txtPDFFile
		'
		Me.txtPDFFile.AcceptsReturn = True
		Me.txtPDFFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtPDFFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPDFFile.Enabled = False
		Me.txtPDFFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPDFFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPDFFile.Location = New System.Drawing.Point(114, 40)
		Me.txtPDFFile.MaxLength = 0
		Me.txtPDFFile.Name = "txtPDFFile"
		Me.txtPDFFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPDFFile.Size = New System.Drawing.Size(249, 22)
		Me.txtPDFFile.TabIndex = 5
		'
		'CmdBrsData
		'
		Me.CmdBrsData.BackColor = System.Drawing.SystemColors.Control
		Me.CmdBrsData.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdBrsData.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdBrsData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdBrsData.Location = New System.Drawing.Point(392, 40)
		Me.CmdBrsData.Name = "CmdBrsData"
		Me.CmdBrsData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdBrsData.Size = New System.Drawing.Size(65, 26)
		Me.CmdBrsData.TabIndex = 4
		Me.CmdBrsData.Text = "Browse"
		Me.CmdBrsData.UseVisualStyleBackColor = False
		'
		'_lblStep3_4
		'
		Me._lblStep3_4.AutoSize = True
		Me._lblStep3_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblStep3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblStep3_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblStep3_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblStep3_4.Location = New System.Drawing.Point(48, 44)
		Me._lblStep3_4.Name = "_lblStep3_4"
		Me._lblStep3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblStep3_4.Size = New System.Drawing.Size(64, 16)
		Me._lblStep3_4.TabIndex = 6
		Me._lblStep3_4.Text = "Datafile:"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(48, 192)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(505, 65)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		'
		'Exit_Renamed
		'
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(376, 24)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
		Me.Exit_Renamed.TabIndex = 2
		Me.Exit_Renamed.Text = "&OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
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
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'PDFfolder
		'
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(604, 287)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PDFfolder"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Display PDF Files"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
#End Region 
End Class
