<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventsPrintSeq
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
    Public WithEvents CmbOptions As System.Windows.Forms.ComboBox
    Public WithEvents TxtEventSequence As System.Windows.Forms.TextBox
    Public WithEvents TxtDate As System.Windows.Forms.TextBox
    Public WithEvents TxtEventNote As System.Windows.Forms.TextBox
    Public WithEvents CmbEvent As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventsPrintSeq))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.CmbOptions = New System.Windows.Forms.ComboBox
        Me.TxtEventSequence = New System.Windows.Forms.TextBox
        Me.TxtDate = New System.Windows.Forms.TextBox
        Me.TxtEventNote = New System.Windows.Forms.TextBox
        Me.CmbEvent = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CmbOptions)
        Me.Frame4.Controls.Add(Me.TxtEventSequence)
        Me.Frame4.Controls.Add(Me.TxtDate)
        Me.Frame4.Controls.Add(Me.TxtEventNote)
        Me.Frame4.Controls.Add(Me.CmbEvent)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(53, 18)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(850, 196)
        Me.Frame4.TabIndex = 6
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Group Options"
        '
        'CmbOptions
        '
        Me.CmbOptions.BackColor = System.Drawing.SystemColors.Window
        Me.CmbOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOptions.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOptions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbOptions.Location = New System.Drawing.Point(636, 124)
        Me.CmbOptions.Name = "CmbOptions"
        Me.CmbOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbOptions.Size = New System.Drawing.Size(169, 22)
        Me.CmbOptions.TabIndex = 12
        '
        'TxtEventSequence
        '
        Me.TxtEventSequence.AcceptsReturn = True
        Me.TxtEventSequence.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEventSequence.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEventSequence.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEventSequence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEventSequence.Location = New System.Drawing.Point(168, 124)
        Me.TxtEventSequence.MaxLength = 0
        Me.TxtEventSequence.Name = "TxtEventSequence"
        Me.TxtEventSequence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEventSequence.Size = New System.Drawing.Size(399, 22)
        Me.TxtEventSequence.TabIndex = 10
        '
        'TxtDate
        '
        Me.TxtDate.AcceptsReturn = True
        Me.TxtDate.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDate.Location = New System.Drawing.Point(460, 36)
        Me.TxtDate.MaxLength = 0
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDate.Size = New System.Drawing.Size(108, 22)
        Me.TxtDate.TabIndex = 2
        '
        'TxtEventNote
        '
        Me.TxtEventNote.AcceptsReturn = True
        Me.TxtEventNote.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEventNote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEventNote.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEventNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEventNote.Location = New System.Drawing.Point(168, 80)
        Me.TxtEventNote.MaxLength = 0
        Me.TxtEventNote.Name = "TxtEventNote"
        Me.TxtEventNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEventNote.Size = New System.Drawing.Size(399, 22)
        Me.TxtEventNote.TabIndex = 3
        '
        'CmbEvent
        '
        Me.CmbEvent.BackColor = System.Drawing.SystemColors.Window
        Me.CmbEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEvent.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEvent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEvent.Location = New System.Drawing.Point(106, 34)
        Me.CmbEvent.Name = "CmbEvent"
        Me.CmbEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEvent.Size = New System.Drawing.Size(267, 22)
        Me.CmbEvent.Sorted = True
        Me.CmbEvent.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(645, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 19)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Select sequence from:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(45, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(108, 19)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Print Sequence"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(407, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 19)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Date"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(45, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(55, 19)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Notes"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(45, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(63, 19)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Group"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(53, 230)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(850, 72)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(654, 26)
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
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(89, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'EventsPrintSeq
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(951, 334)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventsPrintSeq"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Print Sequence"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
