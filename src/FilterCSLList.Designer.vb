<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterCSLList
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
    'Windows Form overrides dispose to clean up the component list.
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
    Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
    Public WithEvents ChkSpaces As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LblList As System.Windows.Forms.Label
    Public WithEvents LblIdent As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterCSLList))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.CmbList1 = New System.Windows.Forms.ComboBox
		Me.CmbList2 = New System.Windows.Forms.ComboBox
		Me.ChkSpaces = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.LblList = New System.Windows.Forms.Label
		Me.LblIdent = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.CmdOptions = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.CmbList1)
		Me.Frame3.Controls.Add(Me.CmbList2)
		Me.Frame3.Controls.Add(Me.ChkSpaces)
		Me.Frame3.Controls.Add(Me.Label2)
		Me.Frame3.Controls.Add(Me.LblList)
		Me.Frame3.Controls.Add(Me.LblIdent)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(48, 16)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(408, 153)
		Me.Frame3.TabIndex = 3
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Custom List Options"
		'
		'CmbList1
		'
		Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
		Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbList1.Location = New System.Drawing.Point(184, 32)
		Me.CmbList1.Name = "CmbList1"
		Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbList1.Size = New System.Drawing.Size(178, 22)
		Me.CmbList1.TabIndex = 10
		'
		'CmbList2
		'
		Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
		Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbList2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbList2.Location = New System.Drawing.Point(184, 70)
		Me.CmbList2.Name = "CmbList2"
		Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbList2.Size = New System.Drawing.Size(178, 22)
		Me.CmbList2.TabIndex = 8
		'
		'ChkSpaces
		'
		Me.ChkSpaces.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSpaces.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSpaces.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkSpaces.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSpaces.Location = New System.Drawing.Point(32, 109)
		Me.ChkSpaces.Name = "ChkSpaces"
		Me.ChkSpaces.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSpaces.Size = New System.Drawing.Size(330, 25)
		Me.ChkSpaces.TabIndex = 7
		Me.ChkSpaces.Text = "Print spaces between groups in the alphabet "
		Me.ChkSpaces.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 73)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(129, 17)
		Me.Label2.TabIndex = 9
		Me.Label2.Text = "Second Level Group"
		'
		'LblList
		'
		Me.LblList.BackColor = System.Drawing.SystemColors.Control
		Me.LblList.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblList.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblList.ForeColor = System.Drawing.Color.Blue
		Me.LblList.Location = New System.Drawing.Point(184, 32)
		Me.LblList.Name = "LblList"
		Me.LblList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblList.Size = New System.Drawing.Size(193, 17)
		Me.LblList.TabIndex = 5
		'
		'LblIdent
		'
		Me.LblIdent.BackColor = System.Drawing.SystemColors.Control
		Me.LblIdent.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblIdent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblIdent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblIdent.Location = New System.Drawing.Point(24, 32)
		Me.LblIdent.Name = "LblIdent"
		Me.LblIdent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblIdent.Size = New System.Drawing.Size(145, 17)
		Me.LblIdent.TabIndex = 4
		Me.LblIdent.Text = "First Level Group"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.CmdOptions)
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(48, 184)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(408, 65)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		'
		'CmdOptions
		'
		Me.CmdOptions.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOptions.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOptions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOptions.Location = New System.Drawing.Point(164, 24)
		Me.CmdOptions.Name = "CmdOptions"
		Me.CmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOptions.Size = New System.Drawing.Size(80, 25)
		Me.CmdOptions.TabIndex = 2
		Me.CmdOptions.Text = "Options"
		Me.CmdOptions.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(32, 24)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(80, 25)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Exit_Renamed
		'
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(272, 24)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
		Me.Exit_Renamed.TabIndex = 0
		Me.Exit_Renamed.Text = "&OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
		'
		'FilterCSLList
		'
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(502, 279)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FilterCSLList"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Card List Options"
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents CmdOptions As System.Windows.Forms.Button
End Class
