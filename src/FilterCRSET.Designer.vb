<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterCRSET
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
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Mt1VoteMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt1StandMths12 As System.Windows.Forms.TextBox
    Public WithEvents Mt1StandMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt2StandMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt2VoteMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt3StandMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt3VoteMths24 As System.Windows.Forms.TextBox
    Public WithEvents Mt3StandMths12 As System.Windows.Forms.TextBox
    Public WithEvents Mt3VoteMths12 As System.Windows.Forms.TextBox
    Public WithEvents Mt2StandMths12 As System.Windows.Forms.TextBox
    Public WithEvents Mt2VoteMths12 As System.Windows.Forms.TextBox
    Public WithEvents Mt1VoteMths12 As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents TxtVoteMths12 As System.Windows.Forms.TextBox
    Public WithEvents TxtVoteMths24 As System.Windows.Forms.TextBox
    Public WithEvents TxtStandMths24 As System.Windows.Forms.TextBox
    Public WithEvents TxtStandMths12 As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents TxtStandDate As System.Windows.Forms.TextBox
    Public WithEvents TxtTermStandMths As System.Windows.Forms.TextBox
    Public WithEvents TxtPrefix As System.Windows.Forms.TextBox
    Public WithEvents TxtTermVoteMths As System.Windows.Forms.TextBox
    Public WithEvents TxtVoteDate As System.Windows.Forms.TextBox
    Public WithEvents CmdStatus As System.Windows.Forms.Button
    Public WithEvents ChkTerm As System.Windows.Forms.CheckBox
    Public WithEvents ChkMeetings As System.Windows.Forms.CheckBox
    Public WithEvents ChkStatus As System.Windows.Forms.CheckBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.TxtMax = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Mt1VoteMths24 = New System.Windows.Forms.TextBox
		Me.Mt1StandMths12 = New System.Windows.Forms.TextBox
		Me.Mt1StandMths24 = New System.Windows.Forms.TextBox
		Me.Mt2StandMths24 = New System.Windows.Forms.TextBox
		Me.Mt2VoteMths24 = New System.Windows.Forms.TextBox
		Me.Mt3StandMths24 = New System.Windows.Forms.TextBox
		Me.Mt3VoteMths24 = New System.Windows.Forms.TextBox
		Me.Mt3StandMths12 = New System.Windows.Forms.TextBox
		Me.Mt3VoteMths12 = New System.Windows.Forms.TextBox
		Me.Mt2StandMths12 = New System.Windows.Forms.TextBox
		Me.Mt2VoteMths12 = New System.Windows.Forms.TextBox
		Me.Mt1VoteMths12 = New System.Windows.Forms.TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.TxtVoteMths12 = New System.Windows.Forms.TextBox
		Me.TxtVoteMths24 = New System.Windows.Forms.TextBox
		Me.TxtStandMths24 = New System.Windows.Forms.TextBox
		Me.TxtStandMths12 = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.TxtStandDate = New System.Windows.Forms.TextBox
		Me.TxtTermStandMths = New System.Windows.Forms.TextBox
		Me.TxtPrefix = New System.Windows.Forms.TextBox
		Me.TxtTermVoteMths = New System.Windows.Forms.TextBox
		Me.TxtVoteDate = New System.Windows.Forms.TextBox
		Me.CmdStatus = New System.Windows.Forms.Button
		Me.ChkTerm = New System.Windows.Forms.CheckBox
		Me.ChkMeetings = New System.Windows.Forms.CheckBox
		Me.ChkStatus = New System.Windows.Forms.CheckBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.TxtMax)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Option2)
		Me.Frame1.Controls.Add(Me.Option1)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.TxtStandDate)
		Me.Frame1.Controls.Add(Me.TxtTermStandMths)
		Me.Frame1.Controls.Add(Me.TxtPrefix)
		Me.Frame1.Controls.Add(Me.TxtTermVoteMths)
		Me.Frame1.Controls.Add(Me.TxtVoteDate)
		Me.Frame1.Controls.Add(Me.CmdStatus)
		Me.Frame1.Controls.Add(Me.ChkTerm)
		Me.Frame1.Controls.Add(Me.ChkMeetings)
		Me.Frame1.Controls.Add(Me.ChkStatus)
		Me.Frame1.Controls.Add(Me.Label21)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(52, 18)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(802, 596)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Settings"
		'
		'TxtMax
		'
		Me.TxtMax.AcceptsReturn = True
		Me.TxtMax.BackColor = System.Drawing.SystemColors.Window
		Me.TxtMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtMax.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtMax.Location = New System.Drawing.Point(261, 549)
		Me.TxtMax.MaxLength = 0
		Me.TxtMax.Name = "TxtMax"
		Me.TxtMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtMax.Size = New System.Drawing.Size(36, 22)
		Me.TxtMax.TabIndex = 53
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label4.Location = New System.Drawing.Point(75, 550)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(180, 20)
		Me.Label4.TabIndex = 52
		Me.Label4.Text = "Max meetings per month"
		'
		'Option2
		'
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Option2.Location = New System.Drawing.Point(552, 216)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(148, 27)
		Me.Option2.TabIndex = 46
		Me.Option2.TabStop = True
		Me.Option2.Text = "Membership Term"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option1
		'
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Option1.Location = New System.Drawing.Point(440, 216)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(105, 27)
		Me.Option1.TabIndex = 45
		Me.Option1.TabStop = True
		Me.Option1.Text = "All Terms"
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Mt1VoteMths24)
		Me.Frame4.Controls.Add(Me.Mt1StandMths12)
		Me.Frame4.Controls.Add(Me.Mt1StandMths24)
		Me.Frame4.Controls.Add(Me.Mt2StandMths24)
		Me.Frame4.Controls.Add(Me.Mt2VoteMths24)
		Me.Frame4.Controls.Add(Me.Mt3StandMths24)
		Me.Frame4.Controls.Add(Me.Mt3VoteMths24)
		Me.Frame4.Controls.Add(Me.Mt3StandMths12)
		Me.Frame4.Controls.Add(Me.Mt3VoteMths12)
		Me.Frame4.Controls.Add(Me.Mt2StandMths12)
		Me.Frame4.Controls.Add(Me.Mt2VoteMths12)
		Me.Frame4.Controls.Add(Me.Mt1VoteMths12)
		Me.Frame4.Controls.Add(Me.Label20)
		Me.Frame4.Controls.Add(Me.Label19)
		Me.Frame4.Controls.Add(Me.Label18)
		Me.Frame4.Controls.Add(Me.Label17)
		Me.Frame4.Controls.Add(Me.Label16)
		Me.Frame4.Controls.Add(Me.Label15)
		Me.Frame4.Controls.Add(Me.Label14)
		Me.Frame4.Controls.Add(Me.Label6)
		Me.Frame4.Controls.Add(Me.Label5)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Frame4.Location = New System.Drawing.Point(814, 259)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(630, 268)
		Me.Frame4.TabIndex = 39
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Meetings - per Membership term"
		'
		'Mt1VoteMths24
		'
		Me.Mt1VoteMths24.AcceptsReturn = True
		Me.Mt1VoteMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt1VoteMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt1VoteMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt1VoteMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt1VoteMths24.Location = New System.Drawing.Point(362, 78)
		Me.Mt1VoteMths24.MaxLength = 0
		Me.Mt1VoteMths24.Name = "Mt1VoteMths24"
		Me.Mt1VoteMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt1VoteMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt1VoteMths24.TabIndex = 19
		'
		'Mt1StandMths12
		'
		Me.Mt1StandMths12.AcceptsReturn = True
		Me.Mt1StandMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt1StandMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt1StandMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt1StandMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt1StandMths12.Location = New System.Drawing.Point(500, 47)
		Me.Mt1StandMths12.MaxLength = 0
		Me.Mt1StandMths12.Name = "Mt1StandMths12"
		Me.Mt1StandMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt1StandMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt1StandMths12.TabIndex = 18
		'
		'Mt1StandMths24
		'
		Me.Mt1StandMths24.AcceptsReturn = True
		Me.Mt1StandMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt1StandMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt1StandMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt1StandMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt1StandMths24.Location = New System.Drawing.Point(500, 78)
		Me.Mt1StandMths24.MaxLength = 0
		Me.Mt1StandMths24.Name = "Mt1StandMths24"
		Me.Mt1StandMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt1StandMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt1StandMths24.TabIndex = 20
		'
		'Mt2StandMths24
		'
		Me.Mt2StandMths24.AcceptsReturn = True
		Me.Mt2StandMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt2StandMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt2StandMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt2StandMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt2StandMths24.Location = New System.Drawing.Point(500, 156)
		Me.Mt2StandMths24.MaxLength = 0
		Me.Mt2StandMths24.Name = "Mt2StandMths24"
		Me.Mt2StandMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt2StandMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt2StandMths24.TabIndex = 24
		'
		'Mt2VoteMths24
		'
		Me.Mt2VoteMths24.AcceptsReturn = True
		Me.Mt2VoteMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt2VoteMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt2VoteMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt2VoteMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt2VoteMths24.Location = New System.Drawing.Point(362, 156)
		Me.Mt2VoteMths24.MaxLength = 0
		Me.Mt2VoteMths24.Name = "Mt2VoteMths24"
		Me.Mt2VoteMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt2VoteMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt2VoteMths24.TabIndex = 23
		'
		'Mt3StandMths24
		'
		Me.Mt3StandMths24.AcceptsReturn = True
		Me.Mt3StandMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt3StandMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt3StandMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt3StandMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt3StandMths24.Location = New System.Drawing.Point(500, 224)
		Me.Mt3StandMths24.MaxLength = 0
		Me.Mt3StandMths24.Name = "Mt3StandMths24"
		Me.Mt3StandMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt3StandMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt3StandMths24.TabIndex = 28
		'
		'Mt3VoteMths24
		'
		Me.Mt3VoteMths24.AcceptsReturn = True
		Me.Mt3VoteMths24.BackColor = System.Drawing.SystemColors.Window
		Me.Mt3VoteMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt3VoteMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt3VoteMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt3VoteMths24.Location = New System.Drawing.Point(362, 224)
		Me.Mt3VoteMths24.MaxLength = 0
		Me.Mt3VoteMths24.Name = "Mt3VoteMths24"
		Me.Mt3VoteMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt3VoteMths24.Size = New System.Drawing.Size(85, 22)
		Me.Mt3VoteMths24.TabIndex = 27
		'
		'Mt3StandMths12
		'
		Me.Mt3StandMths12.AcceptsReturn = True
		Me.Mt3StandMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt3StandMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt3StandMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt3StandMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt3StandMths12.Location = New System.Drawing.Point(500, 199)
		Me.Mt3StandMths12.MaxLength = 0
		Me.Mt3StandMths12.Name = "Mt3StandMths12"
		Me.Mt3StandMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt3StandMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt3StandMths12.TabIndex = 26
		'
		'Mt3VoteMths12
		'
		Me.Mt3VoteMths12.AcceptsReturn = True
		Me.Mt3VoteMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt3VoteMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt3VoteMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt3VoteMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt3VoteMths12.Location = New System.Drawing.Point(362, 199)
		Me.Mt3VoteMths12.MaxLength = 0
		Me.Mt3VoteMths12.Name = "Mt3VoteMths12"
		Me.Mt3VoteMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt3VoteMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt3VoteMths12.TabIndex = 25
		'
		'Mt2StandMths12
		'
		Me.Mt2StandMths12.AcceptsReturn = True
		Me.Mt2StandMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt2StandMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt2StandMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt2StandMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt2StandMths12.Location = New System.Drawing.Point(500, 129)
		Me.Mt2StandMths12.MaxLength = 0
		Me.Mt2StandMths12.Name = "Mt2StandMths12"
		Me.Mt2StandMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt2StandMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt2StandMths12.TabIndex = 22
		'
		'Mt2VoteMths12
		'
		Me.Mt2VoteMths12.AcceptsReturn = True
		Me.Mt2VoteMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt2VoteMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt2VoteMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt2VoteMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt2VoteMths12.Location = New System.Drawing.Point(362, 129)
		Me.Mt2VoteMths12.MaxLength = 0
		Me.Mt2VoteMths12.Name = "Mt2VoteMths12"
		Me.Mt2VoteMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt2VoteMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt2VoteMths12.TabIndex = 21
		'
		'Mt1VoteMths12
		'
		Me.Mt1VoteMths12.AcceptsReturn = True
		Me.Mt1VoteMths12.BackColor = System.Drawing.SystemColors.Window
		Me.Mt1VoteMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Mt1VoteMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Mt1VoteMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Mt1VoteMths12.Location = New System.Drawing.Point(362, 47)
		Me.Mt1VoteMths12.MaxLength = 0
		Me.Mt1VoteMths12.Name = "Mt1VoteMths12"
		Me.Mt1VoteMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Mt1VoteMths12.Size = New System.Drawing.Size(85, 22)
		Me.Mt1VoteMths12.TabIndex = 17
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(61, 207)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(238, 20)
		Me.Label20.TabIndex = 50
		Me.Label20.Text = "3.1  Meetings last 12 Months"
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(61, 233)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(246, 20)
		Me.Label19.TabIndex = 49
		Me.Label19.Text = "3.2  Meetings last 24 Months"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(61, 130)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(238, 20)
		Me.Label18.TabIndex = 48
		Me.Label18.Text = "2.1  Meetings last 12 Months"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(61, 156)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(246, 20)
		Me.Label17.TabIndex = 47
		Me.Label17.Text = "2.2  Meetings last 24 Months"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(61, 78)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(246, 20)
		Me.Label16.TabIndex = 44
		Me.Label16.Text = "1.2  Meetings last 24 Months"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(61, 52)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(238, 20)
		Me.Label15.TabIndex = 43
		Me.Label15.Text = "1.1  Meetings last 12 Months"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(26, 181)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(307, 20)
		Me.Label14.TabIndex = 42
		Me.Label14.Text = "3.  Membership 10 Years and Greater"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(26, 106)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(307, 20)
		Me.Label6.TabIndex = 41
		Me.Label6.Text = "2.  Membership 5 Years to < 10 Years"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(26, 25)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(307, 20)
		Me.Label5.TabIndex = 40
		Me.Label5.Text = "1.  Membership 1 Year to < 5 Years"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.TxtVoteMths12)
		Me.Frame3.Controls.Add(Me.TxtVoteMths24)
		Me.Frame3.Controls.Add(Me.TxtStandMths24)
		Me.Frame3.Controls.Add(Me.TxtStandMths12)
		Me.Frame3.Controls.Add(Me.Label12)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Frame3.Location = New System.Drawing.Point(78, 259)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(630, 268)
		Me.Frame3.TabIndex = 36
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Meetings - All Terms"
		'
		'TxtVoteMths12
		'
		Me.TxtVoteMths12.AcceptsReturn = True
		Me.TxtVoteMths12.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVoteMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtVoteMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtVoteMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtVoteMths12.Location = New System.Drawing.Point(362, 30)
		Me.TxtVoteMths12.MaxLength = 0
		Me.TxtVoteMths12.Name = "TxtVoteMths12"
		Me.TxtVoteMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtVoteMths12.Size = New System.Drawing.Size(85, 22)
		Me.TxtVoteMths12.TabIndex = 9
		'
		'TxtVoteMths24
		'
		Me.TxtVoteMths24.AcceptsReturn = True
		Me.TxtVoteMths24.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVoteMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtVoteMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtVoteMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtVoteMths24.Location = New System.Drawing.Point(362, 60)
		Me.TxtVoteMths24.MaxLength = 0
		Me.TxtVoteMths24.Name = "TxtVoteMths24"
		Me.TxtVoteMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtVoteMths24.Size = New System.Drawing.Size(85, 22)
		Me.TxtVoteMths24.TabIndex = 11
		'
		'TxtStandMths24
		'
		Me.TxtStandMths24.AcceptsReturn = True
		Me.TxtStandMths24.BackColor = System.Drawing.SystemColors.Window
		Me.TxtStandMths24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtStandMths24.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtStandMths24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtStandMths24.Location = New System.Drawing.Point(500, 60)
		Me.TxtStandMths24.MaxLength = 0
		Me.TxtStandMths24.Name = "TxtStandMths24"
		Me.TxtStandMths24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtStandMths24.Size = New System.Drawing.Size(85, 22)
		Me.TxtStandMths24.TabIndex = 12
		'
		'TxtStandMths12
		'
		Me.TxtStandMths12.AcceptsReturn = True
		Me.TxtStandMths12.BackColor = System.Drawing.SystemColors.Window
		Me.TxtStandMths12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtStandMths12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtStandMths12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtStandMths12.Location = New System.Drawing.Point(500, 30)
		Me.TxtStandMths12.MaxLength = 0
		Me.TxtStandMths12.Name = "TxtStandMths12"
		Me.TxtStandMths12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtStandMths12.Size = New System.Drawing.Size(85, 22)
		Me.TxtStandMths12.TabIndex = 10
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(26, 34)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(307, 20)
		Me.Label12.TabIndex = 38
		Me.Label12.Text = "2.  Meetings last 12 mths equal or greater than"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(26, 63)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(307, 20)
		Me.Label11.TabIndex = 37
		Me.Label11.Text = "3.  Meetings last 24 mths equal or greater than"
		'
		'TxtStandDate
		'
		Me.TxtStandDate.AcceptsReturn = True
		Me.TxtStandDate.BackColor = System.Drawing.SystemColors.Window
		Me.TxtStandDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtStandDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtStandDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtStandDate.Location = New System.Drawing.Point(578, 134)
		Me.TxtStandDate.MaxLength = 0
		Me.TxtStandDate.Name = "TxtStandDate"
		Me.TxtStandDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtStandDate.Size = New System.Drawing.Size(85, 22)
		Me.TxtStandDate.TabIndex = 6
		'
		'TxtTermStandMths
		'
		Me.TxtTermStandMths.AcceptsReturn = True
		Me.TxtTermStandMths.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTermStandMths.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTermStandMths.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTermStandMths.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTermStandMths.Location = New System.Drawing.Point(578, 164)
		Me.TxtTermStandMths.MaxLength = 0
		Me.TxtTermStandMths.Name = "TxtTermStandMths"
		Me.TxtTermStandMths.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTermStandMths.Size = New System.Drawing.Size(85, 22)
		Me.TxtTermStandMths.TabIndex = 8
		'
		'TxtPrefix
		'
		Me.TxtPrefix.AcceptsReturn = True
		Me.TxtPrefix.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPrefix.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPrefix.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPrefix.Location = New System.Drawing.Point(529, 549)
		Me.TxtPrefix.MaxLength = 0
		Me.TxtPrefix.Name = "TxtPrefix"
		Me.TxtPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPrefix.Size = New System.Drawing.Size(179, 22)
		Me.TxtPrefix.TabIndex = 35
		'
		'TxtTermVoteMths
		'
		Me.TxtTermVoteMths.AcceptsReturn = True
		Me.TxtTermVoteMths.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTermVoteMths.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTermVoteMths.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTermVoteMths.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTermVoteMths.Location = New System.Drawing.Point(440, 164)
		Me.TxtTermVoteMths.MaxLength = 0
		Me.TxtTermVoteMths.Name = "TxtTermVoteMths"
		Me.TxtTermVoteMths.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTermVoteMths.Size = New System.Drawing.Size(85, 22)
		Me.TxtTermVoteMths.TabIndex = 7
		'
		'TxtVoteDate
		'
		Me.TxtVoteDate.AcceptsReturn = True
		Me.TxtVoteDate.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVoteDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtVoteDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtVoteDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtVoteDate.Location = New System.Drawing.Point(440, 134)
		Me.TxtVoteDate.MaxLength = 0
		Me.TxtVoteDate.Name = "TxtVoteDate"
		Me.TxtVoteDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtVoteDate.Size = New System.Drawing.Size(85, 22)
		Me.TxtVoteDate.TabIndex = 5
		'
		'CmdStatus
		'
		Me.CmdStatus.BackColor = System.Drawing.SystemColors.Control
		Me.CmdStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdStatus.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdStatus.Location = New System.Drawing.Point(440, 63)
		Me.CmdStatus.Name = "CmdStatus"
		Me.CmdStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdStatus.Size = New System.Drawing.Size(70, 28)
		Me.CmdStatus.TabIndex = 4
		Me.CmdStatus.Text = "Check"
		Me.CmdStatus.UseVisualStyleBackColor = False
		'
		'ChkTerm
		'
		Me.ChkTerm.BackColor = System.Drawing.SystemColors.Control
		Me.ChkTerm.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkTerm.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkTerm.ForeColor = System.Drawing.SystemColors.Highlight
		Me.ChkTerm.Location = New System.Drawing.Point(61, 104)
		Me.ChkTerm.Name = "ChkTerm"
		Me.ChkTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkTerm.Size = New System.Drawing.Size(194, 28)
		Me.ChkTerm.TabIndex = 15
		Me.ChkTerm.Text = "2.  Membership Term"
		Me.ChkTerm.UseVisualStyleBackColor = False
		'
		'ChkMeetings
		'
		Me.ChkMeetings.BackColor = System.Drawing.SystemColors.Control
		Me.ChkMeetings.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkMeetings.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkMeetings.ForeColor = System.Drawing.SystemColors.Highlight
		Me.ChkMeetings.Location = New System.Drawing.Point(61, 214)
		Me.ChkMeetings.Name = "ChkMeetings"
		Me.ChkMeetings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkMeetings.Size = New System.Drawing.Size(181, 28)
		Me.ChkMeetings.TabIndex = 14
		Me.ChkMeetings.Text = "3.  Meetings attended:"
		Me.ChkMeetings.UseVisualStyleBackColor = False
		'
		'ChkStatus
		'
		Me.ChkStatus.BackColor = System.Drawing.SystemColors.Control
		Me.ChkStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkStatus.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkStatus.ForeColor = System.Drawing.SystemColors.Highlight
		Me.ChkStatus.Location = New System.Drawing.Point(61, 35)
		Me.ChkStatus.Name = "ChkStatus"
		Me.ChkStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkStatus.Size = New System.Drawing.Size(156, 28)
		Me.ChkStatus.TabIndex = 13
		Me.ChkStatus.Text = "1.  Member Status"
		Me.ChkStatus.UseVisualStyleBackColor = False
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(250, 222)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(169, 20)
		Me.Label21.TabIndex = 51
		Me.Label21.Text = "(From the selected date)"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label10.Location = New System.Drawing.Point(377, 552)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(146, 20)
		Me.Label10.TabIndex = 34
		Me.Label10.Text = "Report name prefix"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(698, 164)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(66, 20)
		Me.Label9.TabIndex = 33
		Me.Label9.Text = "(Months)"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label7.Location = New System.Drawing.Point(457, 104)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(66, 20)
		Me.Label7.TabIndex = 32
		Me.Label7.Text = "To Vote"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label8.Location = New System.Drawing.Point(586, 104)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(66, 20)
		Me.Label8.TabIndex = 31
		Me.Label8.Text = "To Stand"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(104, 168)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(212, 20)
		Me.Label2.TabIndex = 30
		Me.Label2.Text = "2.  Term is equal or greater than"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(104, 138)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(186, 20)
		Me.Label1.TabIndex = 29
		Me.Label1.Text = "1.  Up to this selected date"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(104, 69)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(324, 20)
		Me.Label3.TabIndex = 16
		Me.Label3.Text = "Member types must be set up in the Status option"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(52, 629)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(801, 72)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		'
		'Exit_Renamed
		'
		Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
		Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
		Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Exit_Renamed.Location = New System.Drawing.Point(603, 26)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
		Me.Exit_Renamed.TabIndex = 1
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
		Me.Command1.Location = New System.Drawing.Point(78, 27)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(89, 28)
		Me.Command1.TabIndex = 3
		Me.Command1.Text = "Cancel"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'FilterCRSET
		'
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(908, 731)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(8, 31)
		Me.Name = "FilterCRSET"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Credential Settings"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

    Public WithEvents TxtMax As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
