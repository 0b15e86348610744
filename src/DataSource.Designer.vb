<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DataSource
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
	Public WithEvents OptLocal As System.Windows.Forms.RadioButton
	Public WithEvents OptCloud As System.Windows.Forms.RadioButton
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents LblFile As System.Windows.Forms.Label
	Public WithEvents _lblStep3_1 As System.Windows.Forms.Label
	Public WithEvents LblName As System.Windows.Forms.Label
	Public WithEvents _lblStep3_0 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtUID As System.Windows.Forms.TextBox
	Public WithEvents txtPWD As System.Windows.Forms.TextBox
	Public WithEvents cboDrivers As System.Windows.Forms.ComboBox
	Public WithEvents CmdBrsProduct As System.Windows.Forms.Button
	Public WithEvents CmdBrsData As System.Windows.Forms.Button
	Public WithEvents txtDatabase As System.Windows.Forms.TextBox
	Public WithEvents txtProduct As System.Windows.Forms.TextBox
	Public WithEvents _lblStep3_2 As System.Windows.Forms.Label
	Public WithEvents _lblStep3_3 As System.Windows.Forms.Label
	Public WithEvents LblDriver As System.Windows.Forms.Label
	Public WithEvents LblDAProduct As System.Windows.Forms.Label
	Public WithEvents LblDAFile As System.Windows.Forms.Label
	Public WithEvents FrameODBC As System.Windows.Forms.GroupBox
	Public WithEvents CmdTest As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public CdlOpen As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataSource))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.OptNetwork = New System.Windows.Forms.RadioButton()
        Me.OptLocal = New System.Windows.Forms.RadioButton()
        Me.OptCloud = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.LblFile = New System.Windows.Forms.Label()
        Me._lblStep3_1 = New System.Windows.Forms.Label()
        Me.LblName = New System.Windows.Forms.Label()
        Me._lblStep3_0 = New System.Windows.Forms.Label()
        Me.FrameODBC = New System.Windows.Forms.GroupBox()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.txtPWD = New System.Windows.Forms.TextBox()
        Me.cboDrivers = New System.Windows.Forms.ComboBox()
        Me.CmdBrsProduct = New System.Windows.Forms.Button()
        Me.CmdBrsData = New System.Windows.Forms.Button()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.txtProduct = New System.Windows.Forms.TextBox()
        Me._lblStep3_2 = New System.Windows.Forms.Label()
        Me._lblStep3_3 = New System.Windows.Forms.Label()
        Me.LblDriver = New System.Windows.Forms.Label()
        Me.LblDAProduct = New System.Windows.Forms.Label()
        Me.LblDAFile = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.CmdTest = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.CdlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.FrameAPI = New System.Windows.Forms.GroupBox()
        Me.ChkRetain = New System.Windows.Forms.CheckBox()
        Me.APIUser_ID = New System.Windows.Forms.TextBox()
        Me.LstFiles = New System.Windows.Forms.ListBox()
        Me.APIUserPW = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.FrameODBC.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameAPI.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Image1)
        Me.Frame3.Controls.Add(Me.OptNetwork)
        Me.Frame3.Controls.Add(Me.OptLocal)
        Me.Frame3.Controls.Add(Me.OptCloud)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(52, 18)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(508, 96)
        Me.Frame3.TabIndex = 22
        Me.Frame3.TabStop = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(65, 17)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(99, 37)
        Me.Image1.TabIndex = 30
        Me.Image1.TabStop = False
        '
        'OptNetwork
        '
        Me.OptNetwork.BackColor = System.Drawing.SystemColors.Control
        Me.OptNetwork.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNetwork.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptNetwork.Location = New System.Drawing.Point(243, 57)
        Me.OptNetwork.Name = "OptNetwork"
        Me.OptNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptNetwork.Size = New System.Drawing.Size(132, 25)
        Me.OptNetwork.TabIndex = 29
        Me.OptNetwork.TabStop = True
        Me.OptNetwork.Text = "Network Library"
        Me.OptNetwork.UseVisualStyleBackColor = False
        Me.OptNetwork.Visible = False
        '
        'OptLocal
        '
        Me.OptLocal.BackColor = System.Drawing.SystemColors.Control
        Me.OptLocal.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptLocal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptLocal.Location = New System.Drawing.Point(111, 57)
        Me.OptLocal.Name = "OptLocal"
        Me.OptLocal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptLocal.Size = New System.Drawing.Size(114, 25)
        Me.OptLocal.TabIndex = 26
        Me.OptLocal.TabStop = True
        Me.OptLocal.Text = "Local Library"
        Me.OptLocal.UseVisualStyleBackColor = False
        Me.OptLocal.Visible = False
        '
        'OptCloud
        '
        Me.OptCloud.BackColor = System.Drawing.SystemColors.Control
        Me.OptCloud.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptCloud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCloud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OptCloud.Location = New System.Drawing.Point(398, 59)
        Me.OptCloud.Name = "OptCloud"
        Me.OptCloud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptCloud.Size = New System.Drawing.Size(79, 20)
        Me.OptCloud.TabIndex = 25
        Me.OptCloud.TabStop = True
        Me.OptCloud.Text = "Online"
        Me.OptCloud.UseVisualStyleBackColor = False
        Me.OptCloud.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(200, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(223, 20)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Connect to your MYOB Data file"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.LblFile)
        Me.Frame2.Controls.Add(Me._lblStep3_1)
        Me.Frame2.Controls.Add(Me.LblName)
        Me.Frame2.Controls.Add(Me._lblStep3_0)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(52, 371)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(508, 108)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "File Details"
        '
        'LblFile
        '
        Me.LblFile.BackColor = System.Drawing.SystemColors.Control
        Me.LblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFile.Location = New System.Drawing.Point(177, 62)
        Me.LblFile.Name = "LblFile"
        Me.LblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFile.Size = New System.Drawing.Size(267, 19)
        Me.LblFile.TabIndex = 16
        '
        '_lblStep3_1
        '
        Me._lblStep3_1.AutoSize = True
        Me._lblStep3_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblStep3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStep3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStep3_1.Location = New System.Drawing.Point(62, 62)
        Me._lblStep3_1.Name = "_lblStep3_1"
        Me._lblStep3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStep3_1.Size = New System.Drawing.Size(99, 17)
        Me._lblStep3_1.TabIndex = 15
        Me._lblStep3_1.Text = "Datafile name:"
        '
        'LblName
        '
        Me.LblName.BackColor = System.Drawing.SystemColors.Control
        Me.LblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblName.ForeColor = System.Drawing.Color.Blue
        Me.LblName.Location = New System.Drawing.Point(178, 26)
        Me.LblName.Name = "LblName"
        Me.LblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblName.Size = New System.Drawing.Size(267, 20)
        Me.LblName.TabIndex = 12
        '
        '_lblStep3_0
        '
        Me._lblStep3_0.AutoSize = True
        Me._lblStep3_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblStep3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStep3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStep3_0.Location = New System.Drawing.Point(62, 27)
        Me._lblStep3_0.Name = "_lblStep3_0"
        Me._lblStep3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStep3_0.Size = New System.Drawing.Size(110, 17)
        Me._lblStep3_0.TabIndex = 11
        Me._lblStep3_0.Text = "Company name:"
        '
        'FrameODBC
        '
        Me.FrameODBC.BackColor = System.Drawing.SystemColors.Control
        Me.FrameODBC.Controls.Add(Me.txtUID)
        Me.FrameODBC.Controls.Add(Me.txtPWD)
        Me.FrameODBC.Controls.Add(Me.cboDrivers)
        Me.FrameODBC.Controls.Add(Me.CmdBrsProduct)
        Me.FrameODBC.Controls.Add(Me.CmdBrsData)
        Me.FrameODBC.Controls.Add(Me.txtDatabase)
        Me.FrameODBC.Controls.Add(Me.txtProduct)
        Me.FrameODBC.Controls.Add(Me._lblStep3_2)
        Me.FrameODBC.Controls.Add(Me._lblStep3_3)
        Me.FrameODBC.Controls.Add(Me.LblDriver)
        Me.FrameODBC.Controls.Add(Me.LblDAProduct)
        Me.FrameODBC.Controls.Add(Me.LblDAFile)
        Me.FrameODBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameODBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameODBC.Location = New System.Drawing.Point(5300, 130)
        Me.FrameODBC.Name = "FrameODBC"
        Me.FrameODBC.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameODBC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameODBC.Size = New System.Drawing.Size(507, 232)
        Me.FrameODBC.TabIndex = 7
        Me.FrameODBC.TabStop = False
        Me.FrameODBC.Text = "Connection Details"
        '
        'txtUID
        '
        Me.txtUID.AcceptsReturn = True
        Me.txtUID.BackColor = System.Drawing.SystemColors.Window
        Me.txtUID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUID.Location = New System.Drawing.Point(118, 67)
        Me.txtUID.MaxLength = 0
        Me.txtUID.Name = "txtUID"
        Me.txtUID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUID.Size = New System.Drawing.Size(222, 22)
        Me.txtUID.TabIndex = 2
        '
        'txtPWD
        '
        Me.txtPWD.AcceptsReturn = True
        Me.txtPWD.BackColor = System.Drawing.SystemColors.Window
        Me.txtPWD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPWD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPWD.Location = New System.Drawing.Point(118, 104)
        Me.txtPWD.MaxLength = 0
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPWD.Size = New System.Drawing.Size(222, 22)
        Me.txtPWD.TabIndex = 3
        '
        'cboDrivers
        '
        Me.cboDrivers.BackColor = System.Drawing.SystemColors.Window
        Me.cboDrivers.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDrivers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrivers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDrivers.Location = New System.Drawing.Point(118, 178)
        Me.cboDrivers.Name = "cboDrivers"
        Me.cboDrivers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDrivers.Size = New System.Drawing.Size(222, 24)
        Me.cboDrivers.Sorted = True
        Me.cboDrivers.TabIndex = 5
        '
        'CmdBrsProduct
        '
        Me.CmdBrsProduct.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBrsProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBrsProduct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBrsProduct.Location = New System.Drawing.Point(363, 142)
        Me.CmdBrsProduct.Name = "CmdBrsProduct"
        Me.CmdBrsProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBrsProduct.Size = New System.Drawing.Size(72, 23)
        Me.CmdBrsProduct.TabIndex = 14
        Me.CmdBrsProduct.Text = "Browse"
        Me.CmdBrsProduct.UseVisualStyleBackColor = False
        '
        'CmdBrsData
        '
        Me.CmdBrsData.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBrsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBrsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBrsData.Location = New System.Drawing.Point(363, 33)
        Me.CmdBrsData.Name = "CmdBrsData"
        Me.CmdBrsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBrsData.Size = New System.Drawing.Size(72, 23)
        Me.CmdBrsData.TabIndex = 13
        Me.CmdBrsData.Text = "Browse"
        Me.CmdBrsData.UseVisualStyleBackColor = False
        '
        'txtDatabase
        '
        Me.txtDatabase.AcceptsReturn = True
        Me.txtDatabase.BackColor = System.Drawing.SystemColors.Window
        Me.txtDatabase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDatabase.Enabled = False
        Me.txtDatabase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDatabase.Location = New System.Drawing.Point(118, 32)
        Me.txtDatabase.MaxLength = 0
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDatabase.Size = New System.Drawing.Size(222, 22)
        Me.txtDatabase.TabIndex = 1
        '
        'txtProduct
        '
        Me.txtProduct.AcceptsReturn = True
        Me.txtProduct.BackColor = System.Drawing.SystemColors.Window
        Me.txtProduct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProduct.Enabled = False
        Me.txtProduct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProduct.Location = New System.Drawing.Point(118, 141)
        Me.txtProduct.MaxLength = 0
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProduct.Size = New System.Drawing.Size(222, 22)
        Me.txtProduct.TabIndex = 4
        '
        '_lblStep3_2
        '
        Me._lblStep3_2.AutoSize = True
        Me._lblStep3_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblStep3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStep3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStep3_2.Location = New System.Drawing.Point(45, 70)
        Me._lblStep3_2.Name = "_lblStep3_2"
        Me._lblStep3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStep3_2.Size = New System.Drawing.Size(55, 17)
        Me._lblStep3_2.TabIndex = 21
        Me._lblStep3_2.Text = "User ID"
        '
        '_lblStep3_3
        '
        Me._lblStep3_3.AutoSize = True
        Me._lblStep3_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblStep3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStep3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblStep3_3.Location = New System.Drawing.Point(45, 109)
        Me._lblStep3_3.Name = "_lblStep3_3"
        Me._lblStep3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStep3_3.Size = New System.Drawing.Size(69, 17)
        Me._lblStep3_3.TabIndex = 20
        Me._lblStep3_3.Text = "Password"
        '
        'LblDriver
        '
        Me.LblDriver.BackColor = System.Drawing.SystemColors.Control
        Me.LblDriver.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDriver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDriver.Location = New System.Drawing.Point(45, 181)
        Me.LblDriver.Name = "LblDriver"
        Me.LblDriver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDriver.Size = New System.Drawing.Size(55, 20)
        Me.LblDriver.TabIndex = 19
        Me.LblDriver.Text = "Driver"
        '
        'LblDAProduct
        '
        Me.LblDAProduct.BackColor = System.Drawing.SystemColors.Control
        Me.LblDAProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDAProduct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDAProduct.Location = New System.Drawing.Point(45, 145)
        Me.LblDAProduct.Name = "LblDAProduct"
        Me.LblDAProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDAProduct.Size = New System.Drawing.Size(55, 20)
        Me.LblDAProduct.TabIndex = 18
        Me.LblDAProduct.Text = "Product"
        '
        'LblDAFile
        '
        Me.LblDAFile.BackColor = System.Drawing.SystemColors.Control
        Me.LblDAFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDAFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDAFile.Location = New System.Drawing.Point(45, 38)
        Me.LblDAFile.Name = "LblDAFile"
        Me.LblDAFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDAFile.Size = New System.Drawing.Size(55, 20)
        Me.LblDAFile.TabIndex = 17
        Me.LblDAFile.Text = "Datafile"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CmdTest)
        Me.Frame5.Controls.Add(Me.Command2)
        Me.Frame5.Controls.Add(Me.Exit_Renamed)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(53, 491)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(507, 81)
        Me.Frame5.TabIndex = 1
        Me.Frame5.TabStop = False
        '
        'CmdTest
        '
        Me.CmdTest.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTest.Location = New System.Drawing.Point(191, 26)
        Me.CmdTest.Name = "CmdTest"
        Me.CmdTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTest.Size = New System.Drawing.Size(121, 37)
        Me.CmdTest.TabIndex = 8
        Me.CmdTest.Text = "Test Connection"
        Me.CmdTest.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(52, 26)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 37)
        Me.Command2.TabIndex = 9
        Me.Command2.Text = "Help"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(369, 26)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(81, 37)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "Close"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'FrameAPI
        '
        Me.FrameAPI.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAPI.Controls.Add(Me.ChkRetain)
        Me.FrameAPI.Controls.Add(Me.APIUser_ID)
        Me.FrameAPI.Controls.Add(Me.LstFiles)
        Me.FrameAPI.Controls.Add(Me.APIUserPW)
        Me.FrameAPI.Controls.Add(Me.Label1)
        Me.FrameAPI.Controls.Add(Me.Label2)
        Me.FrameAPI.Controls.Add(Me.Label6)
        Me.FrameAPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAPI.Location = New System.Drawing.Point(53, 130)
        Me.FrameAPI.Name = "FrameAPI"
        Me.FrameAPI.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAPI.Size = New System.Drawing.Size(507, 232)
        Me.FrameAPI.TabIndex = 0
        Me.FrameAPI.TabStop = False
        Me.FrameAPI.Text = "Connection Details"
        '
        'ChkRetain
        '
        Me.ChkRetain.BackColor = System.Drawing.SystemColors.Control
        Me.ChkRetain.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRetain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRetain.Location = New System.Drawing.Point(425, 183)
        Me.ChkRetain.Name = "ChkRetain"
        Me.ChkRetain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRetain.Size = New System.Drawing.Size(79, 28)
        Me.ChkRetain.TabIndex = 24
        Me.ChkRetain.Text = "Retain"
        Me.ChkRetain.UseVisualStyleBackColor = False
        '
        'APIUser_ID
        '
        Me.APIUser_ID.AcceptsReturn = True
        Me.APIUser_ID.BackColor = System.Drawing.SystemColors.Window
        Me.APIUser_ID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.APIUser_ID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.APIUser_ID.Location = New System.Drawing.Point(152, 148)
        Me.APIUser_ID.MaxLength = 0
        Me.APIUser_ID.Name = "APIUser_ID"
        Me.APIUser_ID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.APIUser_ID.Size = New System.Drawing.Size(256, 22)
        Me.APIUser_ID.TabIndex = 4
        '
        'LstFiles
        '
        Me.LstFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstFiles.FormattingEnabled = True
        Me.LstFiles.ItemHeight = 16
        Me.LstFiles.Location = New System.Drawing.Point(152, 32)
        Me.LstFiles.Name = "LstFiles"
        Me.LstFiles.Size = New System.Drawing.Size(256, 100)
        Me.LstFiles.Sorted = True
        Me.LstFiles.TabIndex = 2
        '
        'APIUserPW
        '
        Me.APIUserPW.AcceptsReturn = True
        Me.APIUserPW.BackColor = System.Drawing.SystemColors.Window
        Me.APIUserPW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.APIUserPW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.APIUserPW.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.APIUserPW.Location = New System.Drawing.Point(153, 185)
        Me.APIUserPW.MaxLength = 0
        Me.APIUserPW.Name = "APIUserPW"
        Me.APIUserPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.APIUserPW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.APIUserPW.Size = New System.Drawing.Size(255, 22)
        Me.APIUserPW.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(55, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "User ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(48, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Password"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(85, 20)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Datafiles"
        '
        'DataSource
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(616, 601)
        Me.Controls.Add(Me.FrameAPI)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.FrameODBC)
        Me.Controls.Add(Me.Frame5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataSource"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MYOB Connection"
        Me.Frame3.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.FrameODBC.ResumeLayout(False)
        Me.FrameODBC.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.FrameAPI.ResumeLayout(False)
        Me.FrameAPI.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FrameAPI As GroupBox
    Friend WithEvents LstFiles As ListBox
    Public WithEvents APIUserPW As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label6 As Label
    Public WithEvents APIUser_ID As TextBox
    Public WithEvents OptNetwork As RadioButton
    Public WithEvents Image1 As PictureBox
    Public WithEvents ChkRetain As CheckBox
#End Region
End Class
