<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preferences
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.FrameGen = New System.Windows.Forms.Panel()
		Me.ChkRetainPW = New System.Windows.Forms.CheckBox()
		Me.ChkConnection = New System.Windows.Forms.CheckBox()
		Me.ChkLogin = New System.Windows.Forms.CheckBox()
		Me.ChkSuppNoMbr = New System.Windows.Forms.CheckBox()
		Me.ChkDate = New System.Windows.Forms.CheckBox()
		Me.ChkBackup = New System.Windows.Forms.CheckBox()
		Me.ChkSpaceZero = New System.Windows.Forms.CheckBox()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.FrameInvoice = New System.Windows.Forms.GroupBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.OptNothing = New System.Windows.Forms.RadioButton()
		Me.OptCard = New System.Windows.Forms.RadioButton()
		Me.OptPrint = New System.Windows.Forms.RadioButton()
		Me.OptEmail = New System.Windows.Forms.RadioButton()
		Me.TabPage4 = New System.Windows.Forms.TabPage()
		Me.FrameLabels = New System.Windows.Forms.Panel()
		Me.TxtBottomMgn = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.CmbPO = New System.Windows.Forms.ComboBox()
		Me.TxtLeftMgn = New System.Windows.Forms.TextBox()
		Me.CmdLabel = New System.Windows.Forms.Button()
		Me.TxtTopMgn = New System.Windows.Forms.TextBox()
		Me.TxtLblsCol = New System.Windows.Forms.TextBox()
		Me.TxtLblsRow = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.FrameLines = New System.Windows.Forms.GroupBox()
		Me.TxtUT = New System.Windows.Forms.TextBox()
		Me.TxtQD = New System.Windows.Forms.TextBox()
		Me.TxtLS = New System.Windows.Forms.TextBox()
		Me.TxtPT = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.TabPage6 = New System.Windows.Forms.TabPage()
		Me.FrameLocn = New System.Windows.Forms.GroupBox()
		Me.OptProgData = New System.Windows.Forms.RadioButton()
		Me.ChkDBLock = New System.Windows.Forms.CheckBox()
		Me.ChkGroupLock = New System.Windows.Forms.CheckBox()
		Me.CmdBrowse = New System.Windows.Forms.Button()
		Me.OptCentral = New System.Windows.Forms.RadioButton()
		Me.OptApp = New System.Windows.Forms.RadioButton()
		Me.LblProgData = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.LblCentral = New System.Windows.Forms.Label()
		Me.LblApp = New System.Windows.Forms.Label()
		Me.TabPage7 = New System.Windows.Forms.TabPage()
		Me.FrameOther = New System.Windows.Forms.GroupBox()
		Me.TxtSubTerm = New System.Windows.Forms.TextBox()
		Me.TxtSubDate = New System.Windows.Forms.TextBox()
		Me.TxtJob = New System.Windows.Forms.TextBox()
		Me.TxtSplit = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.TabPage8 = New System.Windows.Forms.TabPage()
		Me.FrameMore = New System.Windows.Forms.GroupBox()
		Me.ChkSamples = New System.Windows.Forms.CheckBox()
		Me.OptOnce = New System.Windows.Forms.RadioButton()
		Me.OptAlways = New System.Windows.Forms.RadioButton()
		Me.ChkMyDot = New System.Windows.Forms.CheckBox()
		Me.TxtServer = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.BottomBox = New System.Windows.Forms.GroupBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Exit_Renamed = New System.Windows.Forms.Button()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.ChkExcelClosed = New System.Windows.Forms.CheckBox()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.FrameGen.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.FrameInvoice.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.FrameLabels.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.FrameLines.SuspendLayout()
		Me.TabPage6.SuspendLayout()
		Me.FrameLocn.SuspendLayout()
		Me.TabPage7.SuspendLayout()
		Me.FrameOther.SuspendLayout()
		Me.TabPage8.SuspendLayout()
		Me.FrameMore.SuspendLayout()
		Me.BottomBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage4)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage6)
		Me.TabControl1.Controls.Add(Me.TabPage7)
		Me.TabControl1.Controls.Add(Me.TabPage8)
		Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabControl1.Location = New System.Drawing.Point(55, 32)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(626, 415)
		Me.TabControl1.TabIndex = 60
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.FrameGen)
		Me.TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(618, 387)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "General"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'FrameGen
		'
		Me.FrameGen.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGen.Controls.Add(Me.ChkExcelClosed)
		Me.FrameGen.Controls.Add(Me.ChkRetainPW)
		Me.FrameGen.Controls.Add(Me.ChkConnection)
		Me.FrameGen.Controls.Add(Me.ChkLogin)
		Me.FrameGen.Controls.Add(Me.ChkSuppNoMbr)
		Me.FrameGen.Controls.Add(Me.ChkDate)
		Me.FrameGen.Controls.Add(Me.ChkBackup)
		Me.FrameGen.Controls.Add(Me.ChkSpaceZero)
		Me.FrameGen.Location = New System.Drawing.Point(50, 35)
		Me.FrameGen.Name = "FrameGen"
		Me.FrameGen.Size = New System.Drawing.Size(507, 310)
		Me.FrameGen.TabIndex = 0
		'
		'ChkRetainPW
		'
		Me.ChkRetainPW.BackColor = System.Drawing.SystemColors.Control
		Me.ChkRetainPW.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkRetainPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkRetainPW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkRetainPW.Location = New System.Drawing.Point(58, 155)
		Me.ChkRetainPW.Name = "ChkRetainPW"
		Me.ChkRetainPW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkRetainPW.Size = New System.Drawing.Size(284, 32)
		Me.ChkRetainPW.TabIndex = 72
		Me.ChkRetainPW.Text = "Retain password (Encrypted)"
		Me.ChkRetainPW.UseVisualStyleBackColor = False
		'
		'ChkConnection
		'
		Me.ChkConnection.BackColor = System.Drawing.SystemColors.Control
		Me.ChkConnection.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkConnection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkConnection.Location = New System.Drawing.Point(58, 195)
		Me.ChkConnection.Name = "ChkConnection"
		Me.ChkConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkConnection.Size = New System.Drawing.Size(284, 18)
		Me.ChkConnection.TabIndex = 71
		Me.ChkConnection.Text = "Show list of files for each session"
		Me.ChkConnection.UseVisualStyleBackColor = False
		'
		'ChkLogin
		'
		Me.ChkLogin.BackColor = System.Drawing.SystemColors.Control
		Me.ChkLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkLogin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkLogin.Location = New System.Drawing.Point(58, 229)
		Me.ChkLogin.Name = "ChkLogin"
		Me.ChkLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkLogin.Size = New System.Drawing.Size(284, 18)
		Me.ChkLogin.TabIndex = 70
		Me.ChkLogin.Text = "Show login screen for each session"
		Me.ChkLogin.UseVisualStyleBackColor = False
		'
		'ChkSuppNoMbr
		'
		Me.ChkSuppNoMbr.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSuppNoMbr.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSuppNoMbr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkSuppNoMbr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSuppNoMbr.Location = New System.Drawing.Point(58, 265)
		Me.ChkSuppNoMbr.Name = "ChkSuppNoMbr"
		Me.ChkSuppNoMbr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSuppNoMbr.Size = New System.Drawing.Size(283, 18)
		Me.ChkSuppNoMbr.TabIndex = 69
		Me.ChkSuppNoMbr.Text = "Suppress warning for no Member setting"
		Me.ChkSuppNoMbr.UseVisualStyleBackColor = False
		'
		'ChkDate
		'
		Me.ChkDate.BackColor = System.Drawing.SystemColors.Control
		Me.ChkDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkDate.Location = New System.Drawing.Point(58, 27)
		Me.ChkDate.Name = "ChkDate"
		Me.ChkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkDate.Size = New System.Drawing.Size(214, 18)
		Me.ChkDate.TabIndex = 64
		Me.ChkDate.Text = "Enter dates from keyboard"
		Me.ChkDate.UseVisualStyleBackColor = False
		'
		'ChkBackup
		'
		Me.ChkBackup.BackColor = System.Drawing.SystemColors.Control
		Me.ChkBackup.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkBackup.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkBackup.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkBackup.Location = New System.Drawing.Point(58, 127)
		Me.ChkBackup.Name = "ChkBackup"
		Me.ChkBackup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkBackup.Size = New System.Drawing.Size(214, 18)
		Me.ChkBackup.TabIndex = 63
		Me.ChkBackup.Text = "Prompt for Backup on Exit"
		Me.ChkBackup.UseVisualStyleBackColor = False
		'
		'ChkSpaceZero
		'
		Me.ChkSpaceZero.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSpaceZero.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSpaceZero.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkSpaceZero.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSpaceZero.Location = New System.Drawing.Point(58, 93)
		Me.ChkSpaceZero.Name = "ChkSpaceZero"
		Me.ChkSpaceZero.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSpaceZero.Size = New System.Drawing.Size(214, 18)
		Me.ChkSpaceZero.TabIndex = 58
		Me.ChkSpaceZero.Text = "Print spaces for zero values"
		Me.ChkSpaceZero.UseVisualStyleBackColor = False
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.FrameInvoice)
		Me.TabPage2.Location = New System.Drawing.Point(4, 24)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(618, 387)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Invoice Settings"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'FrameInvoice
		'
		Me.FrameInvoice.BackColor = System.Drawing.SystemColors.Control
		Me.FrameInvoice.Controls.Add(Me.Frame1)
		Me.FrameInvoice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameInvoice.Location = New System.Drawing.Point(44, 38)
		Me.FrameInvoice.Name = "FrameInvoice"
		Me.FrameInvoice.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInvoice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInvoice.Size = New System.Drawing.Size(507, 310)
		Me.FrameInvoice.TabIndex = 59
		Me.FrameInvoice.TabStop = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.OptNothing)
		Me.Frame1.Controls.Add(Me.OptCard)
		Me.Frame1.Controls.Add(Me.OptPrint)
		Me.Frame1.Controls.Add(Me.OptEmail)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(52, 32)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(393, 169)
		Me.Frame1.TabIndex = 59
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Delivery Status "
		'
		'OptNothing
		'
		Me.OptNothing.BackColor = System.Drawing.SystemColors.Control
		Me.OptNothing.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptNothing.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptNothing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptNothing.Location = New System.Drawing.Point(44, 116)
		Me.OptNothing.Name = "OptNothing"
		Me.OptNothing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptNothing.Size = New System.Drawing.Size(243, 27)
		Me.OptNothing.TabIndex = 63
		Me.OptNothing.TabStop = True
		Me.OptNothing.Text = "Already Printed or Sent"
		Me.OptNothing.UseVisualStyleBackColor = False
		'
		'OptCard
		'
		Me.OptCard.BackColor = System.Drawing.SystemColors.Control
		Me.OptCard.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptCard.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptCard.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptCard.Location = New System.Drawing.Point(44, 23)
		Me.OptCard.Name = "OptCard"
		Me.OptCard.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptCard.Size = New System.Drawing.Size(317, 27)
		Me.OptCard.TabIndex = 62
		Me.OptCard.TabStop = True
		Me.OptCard.Text = "Use Member Card setting for Delivery Status "
		Me.OptCard.UseVisualStyleBackColor = False
		'
		'OptPrint
		'
		Me.OptPrint.BackColor = System.Drawing.SystemColors.Control
		Me.OptPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptPrint.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptPrint.Location = New System.Drawing.Point(44, 52)
		Me.OptPrint.Name = "OptPrint"
		Me.OptPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptPrint.Size = New System.Drawing.Size(225, 27)
		Me.OptPrint.TabIndex = 61
		Me.OptPrint.TabStop = True
		Me.OptPrint.Text = "To be Printed"
		Me.OptPrint.UseVisualStyleBackColor = False
		'
		'OptEmail
		'
		Me.OptEmail.BackColor = System.Drawing.SystemColors.Control
		Me.OptEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptEmail.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptEmail.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptEmail.Location = New System.Drawing.Point(44, 83)
		Me.OptEmail.Name = "OptEmail"
		Me.OptEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptEmail.Size = New System.Drawing.Size(243, 27)
		Me.OptEmail.TabIndex = 60
		Me.OptEmail.TabStop = True
		Me.OptEmail.Text = "To be Emailed"
		Me.OptEmail.UseVisualStyleBackColor = False
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.FrameLabels)
		Me.TabPage4.Location = New System.Drawing.Point(4, 24)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(618, 387)
		Me.TabPage4.TabIndex = 8
		Me.TabPage4.Text = "Labels"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'FrameLabels
		'
		Me.FrameLabels.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLabels.Controls.Add(Me.TxtBottomMgn)
		Me.FrameLabels.Controls.Add(Me.Label10)
		Me.FrameLabels.Controls.Add(Me.CmbPO)
		Me.FrameLabels.Controls.Add(Me.TxtLeftMgn)
		Me.FrameLabels.Controls.Add(Me.CmdLabel)
		Me.FrameLabels.Controls.Add(Me.TxtTopMgn)
		Me.FrameLabels.Controls.Add(Me.TxtLblsCol)
		Me.FrameLabels.Controls.Add(Me.TxtLblsRow)
		Me.FrameLabels.Controls.Add(Me.Label3)
		Me.FrameLabels.Controls.Add(Me.Label6)
		Me.FrameLabels.Controls.Add(Me.Label7)
		Me.FrameLabels.Controls.Add(Me.Label8)
		Me.FrameLabels.Controls.Add(Me.Label9)
		Me.FrameLabels.Location = New System.Drawing.Point(56, 38)
		Me.FrameLabels.Name = "FrameLabels"
		Me.FrameLabels.Size = New System.Drawing.Size(507, 310)
		Me.FrameLabels.TabIndex = 1
		'
		'TxtBottomMgn
		'
		Me.TxtBottomMgn.AcceptsReturn = True
		Me.TxtBottomMgn.BackColor = System.Drawing.SystemColors.Window
		Me.TxtBottomMgn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtBottomMgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtBottomMgn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtBottomMgn.Location = New System.Drawing.Point(280, 193)
		Me.TxtBottomMgn.MaxLength = 0
		Me.TxtBottomMgn.Name = "TxtBottomMgn"
		Me.TxtBottomMgn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtBottomMgn.Size = New System.Drawing.Size(43, 21)
		Me.TxtBottomMgn.TabIndex = 58
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(59, 192)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(127, 19)
		Me.Label10.TabIndex = 57
		Me.Label10.Text = "Bottom Margin (cm)"
		'
		'CmbPO
		'
		Me.CmbPO.BackColor = System.Drawing.SystemColors.Window
		Me.CmbPO.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbPO.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbPO.Location = New System.Drawing.Point(280, 228)
		Me.CmbPO.Name = "CmbPO"
		Me.CmbPO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbPO.Size = New System.Drawing.Size(99, 23)
		Me.CmbPO.TabIndex = 56
		Me.CmbPO.Text = "Combo1"
		'
		'TxtLeftMgn
		'
		Me.TxtLeftMgn.AcceptsReturn = True
		Me.TxtLeftMgn.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLeftMgn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLeftMgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLeftMgn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLeftMgn.Location = New System.Drawing.Point(280, 156)
		Me.TxtLeftMgn.MaxLength = 0
		Me.TxtLeftMgn.Name = "TxtLeftMgn"
		Me.TxtLeftMgn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLeftMgn.Size = New System.Drawing.Size(43, 21)
		Me.TxtLeftMgn.TabIndex = 54
		'
		'CmdLabel
		'
		Me.CmdLabel.BackColor = System.Drawing.SystemColors.Control
		Me.CmdLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdLabel.Location = New System.Drawing.Point(32, 265)
		Me.CmdLabel.Name = "CmdLabel"
		Me.CmdLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdLabel.Size = New System.Drawing.Size(134, 31)
		Me.CmdLabel.TabIndex = 52
		Me.CmdLabel.Text = "Label Details"
		Me.CmdLabel.UseVisualStyleBackColor = False
		'
		'TxtTopMgn
		'
		Me.TxtTopMgn.AcceptsReturn = True
		Me.TxtTopMgn.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTopMgn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTopMgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTopMgn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTopMgn.Location = New System.Drawing.Point(280, 119)
		Me.TxtTopMgn.MaxLength = 0
		Me.TxtTopMgn.Name = "TxtTopMgn"
		Me.TxtTopMgn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTopMgn.Size = New System.Drawing.Size(43, 21)
		Me.TxtTopMgn.TabIndex = 48
		'
		'TxtLblsCol
		'
		Me.TxtLblsCol.AcceptsReturn = True
		Me.TxtLblsCol.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLblsCol.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLblsCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLblsCol.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLblsCol.Location = New System.Drawing.Point(280, 82)
		Me.TxtLblsCol.MaxLength = 0
		Me.TxtLblsCol.Name = "TxtLblsCol"
		Me.TxtLblsCol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLblsCol.Size = New System.Drawing.Size(43, 21)
		Me.TxtLblsCol.TabIndex = 47
		'
		'TxtLblsRow
		'
		Me.TxtLblsRow.AcceptsReturn = True
		Me.TxtLblsRow.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLblsRow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLblsRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLblsRow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLblsRow.Location = New System.Drawing.Point(280, 45)
		Me.TxtLblsRow.MaxLength = 0
		Me.TxtLblsRow.Name = "TxtLblsRow"
		Me.TxtLblsRow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLblsRow.Size = New System.Drawing.Size(43, 21)
		Me.TxtLblsRow.TabIndex = 46
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(59, 232)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(178, 19)
		Me.Label3.TabIndex = 55
		Me.Label3.Text = "Printer Orientation"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(59, 155)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(116, 19)
		Me.Label6.TabIndex = 53
		Me.Label6.Text = "Left Margin (cm)"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(59, 119)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(152, 19)
		Me.Label7.TabIndex = 51
		Me.Label7.Text = "Top Margin (cm)"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(59, 82)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(187, 19)
		Me.Label8.TabIndex = 50
		Me.Label8.Text = "Labels per Column (Max 8)"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(59, 45)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(187, 19)
		Me.Label9.TabIndex = 49
		Me.Label9.Text = "Labels per Row (Max 5)"
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.FrameLines)
		Me.TabPage3.Location = New System.Drawing.Point(4, 24)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(618, 387)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Lines / Sizes"
		Me.TabPage3.UseVisualStyleBackColor = True
		'
		'FrameLines
		'
		Me.FrameLines.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLines.Controls.Add(Me.TxtUT)
		Me.FrameLines.Controls.Add(Me.TxtQD)
		Me.FrameLines.Controls.Add(Me.TxtLS)
		Me.FrameLines.Controls.Add(Me.TxtPT)
		Me.FrameLines.Controls.Add(Me.Label1)
		Me.FrameLines.Controls.Add(Me.Label2)
		Me.FrameLines.Controls.Add(Me.Label4)
		Me.FrameLines.Controls.Add(Me.Label5)
		Me.FrameLines.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLines.Location = New System.Drawing.Point(44, 38)
		Me.FrameLines.Name = "FrameLines"
		Me.FrameLines.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameLines.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLines.Size = New System.Drawing.Size(507, 310)
		Me.FrameLines.TabIndex = 5
		Me.FrameLines.TabStop = False
		'
		'TxtUT
		'
		Me.TxtUT.AcceptsReturn = True
		Me.TxtUT.BackColor = System.Drawing.SystemColors.Window
		Me.TxtUT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtUT.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtUT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtUT.Location = New System.Drawing.Point(257, 148)
		Me.TxtUT.MaxLength = 0
		Me.TxtUT.Name = "TxtUT"
		Me.TxtUT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtUT.Size = New System.Drawing.Size(28, 21)
		Me.TxtUT.TabIndex = 13
		'
		'TxtQD
		'
		Me.TxtQD.AcceptsReturn = True
		Me.TxtQD.BackColor = System.Drawing.SystemColors.Window
		Me.TxtQD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtQD.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtQD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtQD.Location = New System.Drawing.Point(257, 107)
		Me.TxtQD.MaxLength = 0
		Me.TxtQD.Name = "TxtQD"
		Me.TxtQD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtQD.Size = New System.Drawing.Size(28, 21)
		Me.TxtQD.TabIndex = 12
		'
		'TxtLS
		'
		Me.TxtLS.AcceptsReturn = True
		Me.TxtLS.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLS.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLS.Location = New System.Drawing.Point(257, 67)
		Me.TxtLS.MaxLength = 0
		Me.TxtLS.Name = "TxtLS"
		Me.TxtLS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLS.Size = New System.Drawing.Size(28, 21)
		Me.TxtLS.TabIndex = 11
		'
		'TxtPT
		'
		Me.TxtPT.AcceptsReturn = True
		Me.TxtPT.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtPT.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPT.Location = New System.Drawing.Point(257, 26)
		Me.TxtPT.MaxLength = 0
		Me.TxtPT.Name = "TxtPT"
		Me.TxtPT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPT.Size = New System.Drawing.Size(28, 21)
		Me.TxtPT.TabIndex = 10
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(27, 26)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(196, 28)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Lines per page (Portrait)"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(27, 67)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(196, 19)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Lines per page (Landscape)"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(27, 107)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(196, 19)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Decimals for Quantities"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(27, 148)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(196, 19)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "Underline thickness"
		'
		'TabPage6
		'
		Me.TabPage6.Controls.Add(Me.FrameLocn)
		Me.TabPage6.Location = New System.Drawing.Point(4, 24)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage6.Size = New System.Drawing.Size(618, 387)
		Me.TabPage6.TabIndex = 5
		Me.TabPage6.Text = "System File Location"
		Me.TabPage6.UseVisualStyleBackColor = True
		'
		'FrameLocn
		'
		Me.FrameLocn.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLocn.Controls.Add(Me.OptProgData)
		Me.FrameLocn.Controls.Add(Me.ChkDBLock)
		Me.FrameLocn.Controls.Add(Me.ChkGroupLock)
		Me.FrameLocn.Controls.Add(Me.CmdBrowse)
		Me.FrameLocn.Controls.Add(Me.OptCentral)
		Me.FrameLocn.Controls.Add(Me.OptApp)
		Me.FrameLocn.Controls.Add(Me.LblProgData)
		Me.FrameLocn.Controls.Add(Me.Label15)
		Me.FrameLocn.Controls.Add(Me.LblCentral)
		Me.FrameLocn.Controls.Add(Me.LblApp)
		Me.FrameLocn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLocn.Location = New System.Drawing.Point(44, 38)
		Me.FrameLocn.Name = "FrameLocn"
		Me.FrameLocn.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameLocn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLocn.Size = New System.Drawing.Size(507, 310)
		Me.FrameLocn.TabIndex = 42
		Me.FrameLocn.TabStop = False
		'
		'OptProgData
		'
		Me.OptProgData.BackColor = System.Drawing.SystemColors.Control
		Me.OptProgData.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptProgData.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptProgData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptProgData.Location = New System.Drawing.Point(36, 52)
		Me.OptProgData.Name = "OptProgData"
		Me.OptProgData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptProgData.Size = New System.Drawing.Size(205, 28)
		Me.OptProgData.TabIndex = 51
		Me.OptProgData.TabStop = True
		Me.OptProgData.Text = "Use ProgramData folder"
		Me.OptProgData.UseVisualStyleBackColor = False
		'
		'ChkDBLock
		'
		Me.ChkDBLock.BackColor = System.Drawing.SystemColors.Control
		Me.ChkDBLock.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkDBLock.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkDBLock.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkDBLock.Location = New System.Drawing.Point(35, 216)
		Me.ChkDBLock.Name = "ChkDBLock"
		Me.ChkDBLock.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkDBLock.Size = New System.Drawing.Size(200, 22)
		Me.ChkDBLock.TabIndex = 50
		Me.ChkDBLock.Text = "Remove DataBase Lock file"
		Me.ChkDBLock.UseVisualStyleBackColor = False
		'
		'ChkGroupLock
		'
		Me.ChkGroupLock.BackColor = System.Drawing.SystemColors.Control
		Me.ChkGroupLock.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkGroupLock.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkGroupLock.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkGroupLock.Location = New System.Drawing.Point(35, 242)
		Me.ChkGroupLock.Name = "ChkGroupLock"
		Me.ChkGroupLock.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkGroupLock.Size = New System.Drawing.Size(200, 22)
		Me.ChkGroupLock.TabIndex = 48
		Me.ChkGroupLock.Text = "Remove Group Lock file"
		Me.ChkGroupLock.UseVisualStyleBackColor = False
		'
		'CmdBrowse
		'
		Me.CmdBrowse.BackColor = System.Drawing.SystemColors.Control
		Me.CmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdBrowse.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdBrowse.Location = New System.Drawing.Point(295, 162)
		Me.CmdBrowse.Name = "CmdBrowse"
		Me.CmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdBrowse.Size = New System.Drawing.Size(72, 23)
		Me.CmdBrowse.TabIndex = 47
		Me.CmdBrowse.Text = "Browse"
		Me.CmdBrowse.UseVisualStyleBackColor = False
		'
		'OptCentral
		'
		Me.OptCentral.BackColor = System.Drawing.SystemColors.Control
		Me.OptCentral.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptCentral.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptCentral.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptCentral.Location = New System.Drawing.Point(36, 158)
		Me.OptCentral.Name = "OptCentral"
		Me.OptCentral.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptCentral.Size = New System.Drawing.Size(205, 27)
		Me.OptCentral.TabIndex = 43
		Me.OptCentral.TabStop = True
		Me.OptCentral.Text = "Use central location folder"
		Me.OptCentral.UseVisualStyleBackColor = False
		'
		'OptApp
		'
		Me.OptApp.BackColor = System.Drawing.SystemColors.Control
		Me.OptApp.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptApp.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptApp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptApp.Location = New System.Drawing.Point(36, 106)
		Me.OptApp.Name = "OptApp"
		Me.OptApp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptApp.Size = New System.Drawing.Size(205, 28)
		Me.OptApp.TabIndex = 42
		Me.OptApp.TabStop = True
		Me.OptApp.Text = "Use application folder"
		Me.OptApp.UseVisualStyleBackColor = False
		'
		'LblProgData
		'
		Me.LblProgData.BackColor = System.Drawing.SystemColors.Control
		Me.LblProgData.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblProgData.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblProgData.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
		Me.LblProgData.Location = New System.Drawing.Point(62, 79)
		Me.LblProgData.Name = "LblProgData"
		Me.LblProgData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblProgData.Size = New System.Drawing.Size(407, 20)
		Me.LblProgData.TabIndex = 52
		Me.LblProgData.Text = "C:\ProgramData\MembershipManager"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
		Me.Label15.Location = New System.Drawing.Point(27, 18)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(275, 28)
		Me.Label15.TabIndex = 46
		Me.Label15.Text = "These settings should be changed only if you are familiar with the system files used."
		'
		'LblCentral
		'
		Me.LblCentral.BackColor = System.Drawing.SystemColors.Control
		Me.LblCentral.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblCentral.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblCentral.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
		Me.LblCentral.Location = New System.Drawing.Point(63, 185)
		Me.LblCentral.Name = "LblCentral"
		Me.LblCentral.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblCentral.Size = New System.Drawing.Size(406, 20)
		Me.LblCentral.TabIndex = 45
		Me.LblCentral.Text = "X"
		'
		'LblApp
		'
		Me.LblApp.BackColor = System.Drawing.SystemColors.Control
		Me.LblApp.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblApp.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblApp.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
		Me.LblApp.Location = New System.Drawing.Point(63, 133)
		Me.LblApp.Name = "LblApp"
		Me.LblApp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblApp.Size = New System.Drawing.Size(406, 20)
		Me.LblApp.TabIndex = 44
		Me.LblApp.Text = "X"
		'
		'TabPage7
		'
		Me.TabPage7.Controls.Add(Me.FrameOther)
		Me.TabPage7.Location = New System.Drawing.Point(4, 24)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage7.Size = New System.Drawing.Size(618, 387)
		Me.TabPage7.TabIndex = 6
		Me.TabPage7.Text = "Other"
		Me.TabPage7.UseVisualStyleBackColor = True
		'
		'FrameOther
		'
		Me.FrameOther.BackColor = System.Drawing.SystemColors.Control
		Me.FrameOther.Controls.Add(Me.TxtSubTerm)
		Me.FrameOther.Controls.Add(Me.TxtSubDate)
		Me.FrameOther.Controls.Add(Me.TxtJob)
		Me.FrameOther.Controls.Add(Me.TxtSplit)
		Me.FrameOther.Controls.Add(Me.Label17)
		Me.FrameOther.Controls.Add(Me.Label16)
		Me.FrameOther.Controls.Add(Me.Label14)
		Me.FrameOther.Controls.Add(Me.Label13)
		Me.FrameOther.Location = New System.Drawing.Point(44, 38)
		Me.FrameOther.Name = "FrameOther"
		Me.FrameOther.Size = New System.Drawing.Size(507, 310)
		Me.FrameOther.TabIndex = 0
		Me.FrameOther.TabStop = False
		'
		'TxtSubTerm
		'
		Me.TxtSubTerm.AcceptsReturn = True
		Me.TxtSubTerm.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSubTerm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSubTerm.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSubTerm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSubTerm.Location = New System.Drawing.Point(317, 37)
		Me.TxtSubTerm.MaxLength = 0
		Me.TxtSubTerm.Name = "TxtSubTerm"
		Me.TxtSubTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSubTerm.Size = New System.Drawing.Size(30, 21)
		Me.TxtSubTerm.TabIndex = 85
		'
		'TxtSubDate
		'
		Me.TxtSubDate.AcceptsReturn = True
		Me.TxtSubDate.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSubDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSubDate.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSubDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSubDate.Location = New System.Drawing.Point(216, 37)
		Me.TxtSubDate.MaxLength = 0
		Me.TxtSubDate.Name = "TxtSubDate"
		Me.TxtSubDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSubDate.Size = New System.Drawing.Size(82, 21)
		Me.TxtSubDate.TabIndex = 83
		'
		'TxtJob
		'
		Me.TxtJob.AcceptsReturn = True
		Me.TxtJob.BackColor = System.Drawing.SystemColors.Window
		Me.TxtJob.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtJob.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtJob.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtJob.Location = New System.Drawing.Point(247, 75)
		Me.TxtJob.MaxLength = 0
		Me.TxtJob.Name = "TxtJob"
		Me.TxtJob.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtJob.Size = New System.Drawing.Size(99, 21)
		Me.TxtJob.TabIndex = 81
		'
		'TxtSplit
		'
		Me.TxtSplit.AcceptsReturn = True
		Me.TxtSplit.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSplit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtSplit.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSplit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSplit.Location = New System.Drawing.Point(247, 115)
		Me.TxtSplit.MaxLength = 0
		Me.TxtSplit.Name = "TxtSplit"
		Me.TxtSplit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSplit.Size = New System.Drawing.Size(99, 21)
		Me.TxtSplit.TabIndex = 80
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(354, 40)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(36, 19)
		Me.Label17.TabIndex = 86
		Me.Label17.Text = "Mths"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(62, 40)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(118, 20)
		Me.Label16.TabIndex = 84
		Me.Label16.Text = "Subscription Starts"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(62, 78)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(170, 20)
		Me.Label14.TabIndex = 82
		Me.Label14.Text = "Use this Job on Invoices"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(62, 117)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(170, 20)
		Me.Label13.TabIndex = 79
		Me.Label13.Text = "Split Members in category"
		'
		'TabPage8
		'
		Me.TabPage8.Controls.Add(Me.FrameMore)
		Me.TabPage8.Location = New System.Drawing.Point(4, 24)
		Me.TabPage8.Name = "TabPage8"
		Me.TabPage8.Size = New System.Drawing.Size(618, 387)
		Me.TabPage8.TabIndex = 7
		Me.TabPage8.Text = "MYOB"
		Me.TabPage8.UseVisualStyleBackColor = True
		'
		'FrameMore
		'
		Me.FrameMore.BackColor = System.Drawing.SystemColors.Control
		Me.FrameMore.Controls.Add(Me.ChkSamples)
		Me.FrameMore.Controls.Add(Me.OptOnce)
		Me.FrameMore.Controls.Add(Me.OptAlways)
		Me.FrameMore.Controls.Add(Me.ChkMyDot)
		Me.FrameMore.Controls.Add(Me.TxtServer)
		Me.FrameMore.Controls.Add(Me.Label18)
		Me.FrameMore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameMore.Location = New System.Drawing.Point(44, 38)
		Me.FrameMore.Name = "FrameMore"
		Me.FrameMore.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameMore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameMore.Size = New System.Drawing.Size(507, 310)
		Me.FrameMore.TabIndex = 43
		Me.FrameMore.TabStop = False
		'
		'ChkSamples
		'
		Me.ChkSamples.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSamples.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkSamples.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSamples.Location = New System.Drawing.Point(66, 126)
		Me.ChkSamples.Name = "ChkSamples"
		Me.ChkSamples.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSamples.Size = New System.Drawing.Size(267, 24)
		Me.ChkSamples.TabIndex = 50
		Me.ChkSamples.Text = "Include files from Samples folder"
		Me.ChkSamples.UseVisualStyleBackColor = False
		'
		'OptOnce
		'
		Me.OptOnce.AutoSize = True
		Me.OptOnce.Location = New System.Drawing.Point(107, 85)
		Me.OptOnce.Name = "OptOnce"
		Me.OptOnce.Size = New System.Drawing.Size(131, 19)
		Me.OptOnce.TabIndex = 37
		Me.OptOnce.TabStop = True
		Me.OptOnce.Text = "Login just next time"
		Me.OptOnce.UseVisualStyleBackColor = True
		'
		'OptAlways
		'
		Me.OptAlways.AutoSize = True
		Me.OptAlways.Location = New System.Drawing.Point(107, 58)
		Me.OptAlways.Name = "OptAlways"
		Me.OptAlways.Size = New System.Drawing.Size(181, 19)
		Me.OptAlways.TabIndex = 36
		Me.OptAlways.TabStop = True
		Me.OptAlways.Text = "Login every Sidekick session"
		Me.OptAlways.UseVisualStyleBackColor = True
		'
		'ChkMyDot
		'
		Me.ChkMyDot.BackColor = System.Drawing.SystemColors.Control
		Me.ChkMyDot.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkMyDot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkMyDot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkMyDot.Location = New System.Drawing.Point(66, 31)
		Me.ChkMyDot.Name = "ChkMyDot"
		Me.ChkMyDot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkMyDot.Size = New System.Drawing.Size(214, 24)
		Me.ChkMyDot.TabIndex = 35
		Me.ChkMyDot.Text = "Logging into My.MYOB"
		Me.ChkMyDot.UseVisualStyleBackColor = False
		'
		'TxtServer
		'
		Me.TxtServer.Location = New System.Drawing.Point(204, 231)
		Me.TxtServer.Name = "TxtServer"
		Me.TxtServer.Size = New System.Drawing.Size(147, 21)
		Me.TxtServer.TabIndex = 34
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(28, 232)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(170, 28)
		Me.Label18.TabIndex = 33
		Me.Label18.Text = "Name of Network Server"
		'
		'BottomBox
		'
		Me.BottomBox.BackColor = System.Drawing.SystemColors.Control
		Me.BottomBox.Controls.Add(Me.Command1)
		Me.BottomBox.Controls.Add(Me.Exit_Renamed)
		Me.BottomBox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BottomBox.Location = New System.Drawing.Point(55, 463)
		Me.BottomBox.Name = "BottomBox"
		Me.BottomBox.Padding = New System.Windows.Forms.Padding(0)
		Me.BottomBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BottomBox.Size = New System.Drawing.Size(626, 72)
		Me.BottomBox.TabIndex = 61
		Me.BottomBox.TabStop = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(70, 27)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(81, 28)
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
		Me.Exit_Renamed.Location = New System.Drawing.Point(436, 27)
		Me.Exit_Renamed.Name = "Exit_Renamed"
		Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Exit_Renamed.Size = New System.Drawing.Size(81, 28)
		Me.Exit_Renamed.TabIndex = 1
		Me.Exit_Renamed.Text = "OK"
		Me.Exit_Renamed.UseVisualStyleBackColor = False
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'ChkExcelClosed
		'
		Me.ChkExcelClosed.BackColor = System.Drawing.SystemColors.Control
		Me.ChkExcelClosed.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkExcelClosed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkExcelClosed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkExcelClosed.Location = New System.Drawing.Point(58, 55)
		Me.ChkExcelClosed.Name = "ChkExcelClosed"
		Me.ChkExcelClosed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkExcelClosed.Size = New System.Drawing.Size(241, 30)
		Me.ChkExcelClosed.TabIndex = 73
		Me.ChkExcelClosed.Text = "Leave Excel report files closed"
		Me.ChkExcelClosed.UseVisualStyleBackColor = False
		'
		'Preferences
		'
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(738, 571)
		Me.Controls.Add(Me.BottomBox)
		Me.Controls.Add(Me.TabControl1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.792453!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Name = "Preferences"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Preferences"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.FrameGen.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.FrameInvoice.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.TabPage4.ResumeLayout(False)
		Me.FrameLabels.ResumeLayout(False)
		Me.FrameLabels.PerformLayout()
		Me.TabPage3.ResumeLayout(False)
		Me.FrameLines.ResumeLayout(False)
		Me.FrameLines.PerformLayout()
		Me.TabPage6.ResumeLayout(False)
		Me.FrameLocn.ResumeLayout(False)
		Me.TabPage7.ResumeLayout(False)
		Me.FrameOther.ResumeLayout(False)
		Me.FrameOther.PerformLayout()
		Me.TabPage8.ResumeLayout(False)
		Me.FrameMore.ResumeLayout(False)
		Me.FrameMore.PerformLayout()
		Me.BottomBox.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
	Public WithEvents BottomBox As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Friend WithEvents FrameGen As System.Windows.Forms.Panel
	Public WithEvents ChkSuppNoMbr As System.Windows.Forms.CheckBox
	Public WithEvents ChkDate As System.Windows.Forms.CheckBox
	Public WithEvents ChkBackup As System.Windows.Forms.CheckBox
	Public WithEvents ChkSpaceZero As System.Windows.Forms.CheckBox
	Public WithEvents FrameInvoice As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptCard As System.Windows.Forms.RadioButton
	Public WithEvents OptPrint As System.Windows.Forms.RadioButton
	Public WithEvents OptEmail As System.Windows.Forms.RadioButton
	Public WithEvents FrameLines As System.Windows.Forms.GroupBox
	Public WithEvents TxtUT As System.Windows.Forms.TextBox
	Public WithEvents TxtQD As System.Windows.Forms.TextBox
	Public WithEvents TxtLS As System.Windows.Forms.TextBox
	Public WithEvents TxtPT As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents FrameLocn As System.Windows.Forms.GroupBox
	Public WithEvents OptProgData As System.Windows.Forms.RadioButton
	Public WithEvents ChkDBLock As System.Windows.Forms.CheckBox
	Public WithEvents ChkGroupLock As System.Windows.Forms.CheckBox
	Public WithEvents CmdBrowse As System.Windows.Forms.Button
	Public WithEvents OptCentral As System.Windows.Forms.RadioButton
	Public WithEvents OptApp As System.Windows.Forms.RadioButton
	Public WithEvents LblProgData As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents LblCentral As System.Windows.Forms.Label
	Public WithEvents LblApp As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Public WithEvents ChkLogin As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
	Friend WithEvents FrameOther As System.Windows.Forms.GroupBox
	Public WithEvents TxtSubTerm As System.Windows.Forms.TextBox
	Public WithEvents TxtSubDate As System.Windows.Forms.TextBox
	Public WithEvents TxtJob As System.Windows.Forms.TextBox
	Public WithEvents TxtSplit As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents ChkConnection As System.Windows.Forms.CheckBox
	Public WithEvents ChkRetainPW As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
	Public WithEvents FrameMore As System.Windows.Forms.GroupBox
	Friend WithEvents OptOnce As System.Windows.Forms.RadioButton
	Friend WithEvents OptAlways As System.Windows.Forms.RadioButton
	Public WithEvents ChkMyDot As System.Windows.Forms.CheckBox
	Friend WithEvents TxtServer As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents ChkSamples As System.Windows.Forms.CheckBox
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents FrameLabels As System.Windows.Forms.Panel
	Public WithEvents CmbPO As System.Windows.Forms.ComboBox
	Public WithEvents TxtLeftMgn As System.Windows.Forms.TextBox
	Public WithEvents CmdLabel As System.Windows.Forms.Button
	Public WithEvents TxtTopMgn As System.Windows.Forms.TextBox
	Public WithEvents TxtLblsCol As System.Windows.Forms.TextBox
	Public WithEvents TxtLblsRow As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents TxtBottomMgn As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents OptNothing As System.Windows.Forms.RadioButton
	Public WithEvents ChkExcelClosed As System.Windows.Forms.CheckBox
#End Region
End Class
