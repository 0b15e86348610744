<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FilterTextFile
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
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CmdAdd As System.Windows.Forms.Button
	Public WithEvents CmdDelete As System.Windows.Forms.Button
	Public WithEvents CmdChange As System.Windows.Forms.Button
	Public WithEvents CmbTxtFile As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents LblList As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterTextFile))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CmdFormat = New System.Windows.Forms.Button
        Me.OptExcel = New System.Windows.Forms.RadioButton
        Me.OptComma = New System.Windows.Forms.RadioButton
        Me.OptTab = New System.Windows.Forms.RadioButton
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdChange = New System.Windows.Forms.Button
        Me.CmbTxtFile = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblList = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(45, 313)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(496, 72)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(53, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 9
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(345, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 8
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmdFormat)
        Me.Frame3.Controls.Add(Me.OptExcel)
        Me.Frame3.Controls.Add(Me.OptComma)
        Me.Frame3.Controls.Add(Me.OptTab)
        Me.Frame3.Controls.Add(Me.CmdAdd)
        Me.Frame3.Controls.Add(Me.CmdDelete)
        Me.Frame3.Controls.Add(Me.CmdChange)
        Me.Frame3.Controls.Add(Me.CmbTxtFile)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.LblList)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(45, 18)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(496, 275)
        Me.Frame3.TabIndex = 0
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Mail Merge File"
        '
        'CmdFormat
        '
        Me.CmdFormat.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFormat.Enabled = False
        Me.CmdFormat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFormat.Location = New System.Drawing.Point(166, 220)
        Me.CmdFormat.Name = "CmdFormat"
        Me.CmdFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFormat.Size = New System.Drawing.Size(154, 28)
        Me.CmdFormat.TabIndex = 14
        Me.CmdFormat.Text = "Change File Format"
        Me.CmdFormat.UseVisualStyleBackColor = False
        '
        'OptExcel
        '
        Me.OptExcel.BackColor = System.Drawing.SystemColors.Control
        Me.OptExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptExcel.Location = New System.Drawing.Point(223, 176)
        Me.OptExcel.Name = "OptExcel"
        Me.OptExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptExcel.Size = New System.Drawing.Size(89, 28)
        Me.OptExcel.TabIndex = 13
        Me.OptExcel.TabStop = True
        Me.OptExcel.Text = "Excel"
        Me.OptExcel.UseVisualStyleBackColor = False
        '
        'OptComma
        '
        Me.OptComma.BackColor = System.Drawing.SystemColors.Control
        Me.OptComma.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptComma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptComma.Location = New System.Drawing.Point(53, 176)
        Me.OptComma.Name = "OptComma"
        Me.OptComma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptComma.Size = New System.Drawing.Size(142, 28)
        Me.OptComma.TabIndex = 12
        Me.OptComma.TabStop = True
        Me.OptComma.Text = "Comma delimited"
        Me.OptComma.UseVisualStyleBackColor = False
        '
        'OptTab
        '
        Me.OptTab.BackColor = System.Drawing.SystemColors.Control
        Me.OptTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTab.Location = New System.Drawing.Point(345, 176)
        Me.OptTab.Name = "OptTab"
        Me.OptTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTab.Size = New System.Drawing.Size(139, 28)
        Me.OptTab.TabIndex = 11
        Me.OptTab.TabStop = True
        Me.OptTab.Text = "Tab Delimited"
        Me.OptTab.UseVisualStyleBackColor = False
        '
        'CmdAdd
        '
        Me.CmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAdd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAdd.Location = New System.Drawing.Point(345, 124)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.Size = New System.Drawing.Size(89, 28)
        Me.CmdAdd.TabIndex = 6
        Me.CmdAdd.Text = "Add"
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'CmdDelete
        '
        Me.CmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDelete.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDelete.Location = New System.Drawing.Point(53, 124)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(89, 28)
        Me.CmdDelete.TabIndex = 5
        Me.CmdDelete.Text = "Delete"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdChange
        '
        Me.CmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.CmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdChange.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdChange.Location = New System.Drawing.Point(204, 124)
        Me.CmdChange.Name = "CmdChange"
        Me.CmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdChange.Size = New System.Drawing.Size(89, 28)
        Me.CmdChange.TabIndex = 4
        Me.CmdChange.Text = "Change"
        Me.CmdChange.UseVisualStyleBackColor = False
        '
        'CmbTxtFile
        '
        Me.CmbTxtFile.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTxtFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTxtFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTxtFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTxtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTxtFile.Location = New System.Drawing.Point(203, 68)
        Me.CmbTxtFile.Name = "CmbTxtFile"
        Me.CmbTxtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTxtFile.Size = New System.Drawing.Size(231, 21)
        Me.CmbTxtFile.Sorted = True
        Me.CmbTxtFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(67, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(373, 28)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Select the format you want to change, or Add a new one."
        '
        'LblList
        '
        Me.LblList.BackColor = System.Drawing.SystemColors.Control
        Me.LblList.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList.ForeColor = System.Drawing.Color.Blue
        Me.LblList.Location = New System.Drawing.Point(204, 36)
        Me.LblList.Name = "LblList"
        Me.LblList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList.Size = New System.Drawing.Size(214, 19)
        Me.LblList.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(67, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(95, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "File format"
        '
        'FilterTextFile
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(587, 417)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 33)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterTextFile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents OptComma As System.Windows.Forms.RadioButton
    Public WithEvents OptTab As System.Windows.Forms.RadioButton
    Public WithEvents OptExcel As System.Windows.Forms.RadioButton
    Public WithEvents CmdFormat As System.Windows.Forms.Button
#End Region
End Class
