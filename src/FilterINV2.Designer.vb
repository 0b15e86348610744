<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterINV2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents OptPONone As System.Windows.Forms.RadioButton
    Public WithEvents TxtPO As System.Windows.Forms.TextBox
    Public WithEvents CmbField As System.Windows.Forms.ComboBox
    Public WithEvents OptPOField As System.Windows.Forms.RadioButton
    Public WithEvents OptPOText As System.Windows.Forms.RadioButton
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents OptUseDescr As System.Windows.Forms.RadioButton
    Public WithEvents OptAddDescr As System.Windows.Forms.RadioButton
    Public WithEvents OptReplaceDescr As System.Windows.Forms.RadioButton
    Public WithEvents TxtDescr As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents OptReplaceMemo As System.Windows.Forms.RadioButton
    Public WithEvents OptAddMemo As System.Windows.Forms.RadioButton
    Public WithEvents OptUseMemo As System.Windows.Forms.RadioButton
    Public WithEvents TxtMemo As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmbCat As System.Windows.Forms.ComboBox
    Public WithEvents OptCatUse As System.Windows.Forms.RadioButton
    Public WithEvents OptCatNone As System.Windows.Forms.RadioButton
    Public WithEvents LblCat As System.Windows.Forms.Label
    Public WithEvents LblCatRqd As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents OptJobNone As System.Windows.Forms.RadioButton
    Public WithEvents OptJobUse As System.Windows.Forms.RadioButton
    Public WithEvents CmbJob As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents TxtComment As System.Windows.Forms.TextBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterINV2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.OptPONone = New System.Windows.Forms.RadioButton()
        Me.TxtPO = New System.Windows.Forms.TextBox()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.OptPOField = New System.Windows.Forms.RadioButton()
        Me.OptPOText = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.OptUseLong = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OptUseDescr = New System.Windows.Forms.RadioButton()
        Me.OptAddDescr = New System.Windows.Forms.RadioButton()
        Me.OptReplaceDescr = New System.Windows.Forms.RadioButton()
        Me.TxtDescr = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.OptReplaceMemo = New System.Windows.Forms.RadioButton()
        Me.OptAddMemo = New System.Windows.Forms.RadioButton()
        Me.OptUseMemo = New System.Windows.Forms.RadioButton()
        Me.TxtMemo = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.CmbCat = New System.Windows.Forms.ComboBox()
        Me.OptCatUse = New System.Windows.Forms.RadioButton()
        Me.OptCatNone = New System.Windows.Forms.RadioButton()
        Me.LblCat = New System.Windows.Forms.Label()
        Me.LblCatRqd = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.CmbDelivery = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OptJobNone = New System.Windows.Forms.RadioButton()
        Me.OptJobUse = New System.Windows.Forms.RadioButton()
        Me.CmbJob = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.TxtComment = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame6.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.OptPONone)
        Me.Frame6.Controls.Add(Me.TxtPO)
        Me.Frame6.Controls.Add(Me.CmbField)
        Me.Frame6.Controls.Add(Me.OptPOField)
        Me.Frame6.Controls.Add(Me.OptPOText)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(407, 27)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(346, 154)
        Me.Frame6.TabIndex = 24
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Customer Purchase Order"
        '
        'OptPONone
        '
        Me.OptPONone.BackColor = System.Drawing.SystemColors.Control
        Me.OptPONone.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPONone.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPONone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPONone.Location = New System.Drawing.Point(45, 27)
        Me.OptPONone.Name = "OptPONone"
        Me.OptPONone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPONone.Size = New System.Drawing.Size(205, 28)
        Me.OptPONone.TabIndex = 29
        Me.OptPONone.TabStop = True
        Me.OptPONone.Text = "No Purchase Order required"
        Me.OptPONone.UseVisualStyleBackColor = False
        '
        'TxtPO
        '
        Me.TxtPO.AcceptsReturn = True
        Me.TxtPO.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPO.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPO.Location = New System.Drawing.Point(221, 64)
        Me.TxtPO.MaxLength = 0
        Me.TxtPO.Name = "TxtPO"
        Me.TxtPO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPO.Size = New System.Drawing.Size(99, 21)
        Me.TxtPO.TabIndex = 28
        '
        'CmbField
        '
        Me.CmbField.BackColor = System.Drawing.SystemColors.Window
        Me.CmbField.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbField.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbField.Location = New System.Drawing.Point(186, 99)
        Me.CmbField.Name = "CmbField"
        Me.CmbField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbField.Size = New System.Drawing.Size(134, 21)
        Me.CmbField.Sorted = True
        Me.CmbField.TabIndex = 27
        '
        'OptPOField
        '
        Me.OptPOField.BackColor = System.Drawing.SystemColors.Control
        Me.OptPOField.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPOField.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPOField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPOField.Location = New System.Drawing.Point(45, 98)
        Me.OptPOField.Name = "OptPOField"
        Me.OptPOField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPOField.Size = New System.Drawing.Size(125, 28)
        Me.OptPOField.TabIndex = 26
        Me.OptPOField.TabStop = True
        Me.OptPOField.Text = "Use MYOB Field"
        Me.OptPOField.UseVisualStyleBackColor = False
        '
        'OptPOText
        '
        Me.OptPOText.BackColor = System.Drawing.SystemColors.Control
        Me.OptPOText.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPOText.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPOText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPOText.Location = New System.Drawing.Point(45, 62)
        Me.OptPOText.Name = "OptPOText"
        Me.OptPOText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPOText.Size = New System.Drawing.Size(169, 28)
        Me.OptPOText.TabIndex = 25
        Me.OptPOText.TabStop = True
        Me.OptPOText.Text = "Enter Purchase Order"
        Me.OptPOText.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.OptUseLong)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.OptUseDescr)
        Me.Frame3.Controls.Add(Me.OptAddDescr)
        Me.Frame3.Controls.Add(Me.OptReplaceDescr)
        Me.Frame3.Controls.Add(Me.TxtDescr)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(53, 427)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(699, 124)
        Me.Frame3.TabIndex = 19
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Item Description"
        '
        'OptUseLong
        '
        Me.OptUseLong.BackColor = System.Drawing.SystemColors.Control
        Me.OptUseLong.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptUseLong.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUseLong.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptUseLong.Location = New System.Drawing.Point(210, 25)
        Me.OptUseLong.Name = "OptUseLong"
        Me.OptUseLong.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptUseLong.Size = New System.Drawing.Size(145, 28)
        Me.OptUseLong.TabIndex = 25
        Me.OptUseLong.TabStop = True
        Me.OptUseLong.Text = "Use Item Description"
        Me.OptUseLong.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(351, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(305, 19)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Item Description will be used if set up in MYOB"
        '
        'OptUseDescr
        '
        Me.OptUseDescr.BackColor = System.Drawing.SystemColors.Control
        Me.OptUseDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptUseDescr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUseDescr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptUseDescr.Location = New System.Drawing.Point(71, 25)
        Me.OptUseDescr.Name = "OptUseDescr"
        Me.OptUseDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptUseDescr.Size = New System.Drawing.Size(118, 28)
        Me.OptUseDescr.TabIndex = 23
        Me.OptUseDescr.TabStop = True
        Me.OptUseDescr.Text = "Use Item Name"
        Me.OptUseDescr.UseVisualStyleBackColor = False
        '
        'OptAddDescr
        '
        Me.OptAddDescr.BackColor = System.Drawing.SystemColors.Control
        Me.OptAddDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAddDescr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAddDescr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAddDescr.Location = New System.Drawing.Point(381, 25)
        Me.OptAddDescr.Name = "OptAddDescr"
        Me.OptAddDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAddDescr.Size = New System.Drawing.Size(133, 28)
        Me.OptAddDescr.TabIndex = 22
        Me.OptAddDescr.TabStop = True
        Me.OptAddDescr.Text = "Add to Item Name"
        Me.OptAddDescr.UseVisualStyleBackColor = False
        '
        'OptReplaceDescr
        '
        Me.OptReplaceDescr.BackColor = System.Drawing.SystemColors.Control
        Me.OptReplaceDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptReplaceDescr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptReplaceDescr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptReplaceDescr.Location = New System.Drawing.Point(530, 25)
        Me.OptReplaceDescr.Name = "OptReplaceDescr"
        Me.OptReplaceDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptReplaceDescr.Size = New System.Drawing.Size(151, 28)
        Me.OptReplaceDescr.TabIndex = 21
        Me.OptReplaceDescr.TabStop = True
        Me.OptReplaceDescr.Text = "Replace Item Name"
        Me.OptReplaceDescr.UseVisualStyleBackColor = False
        '
        'TxtDescr
        '
        Me.TxtDescr.AcceptsReturn = True
        Me.TxtDescr.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDescr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDescr.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDescr.Location = New System.Drawing.Point(63, 59)
        Me.TxtDescr.MaxLength = 0
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDescr.Size = New System.Drawing.Size(593, 21)
        Me.TxtDescr.TabIndex = 20
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptReplaceMemo)
        Me.Frame1.Controls.Add(Me.OptAddMemo)
        Me.Frame1.Controls.Add(Me.OptUseMemo)
        Me.Frame1.Controls.Add(Me.TxtMemo)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(407, 297)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(346, 116)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Journal Memo"
        '
        'OptReplaceMemo
        '
        Me.OptReplaceMemo.BackColor = System.Drawing.SystemColors.Control
        Me.OptReplaceMemo.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptReplaceMemo.Font = New System.Drawing.Font("Verdana", 6.79!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptReplaceMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptReplaceMemo.Location = New System.Drawing.Point(230, 71)
        Me.OptReplaceMemo.Name = "OptReplaceMemo"
        Me.OptReplaceMemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptReplaceMemo.Size = New System.Drawing.Size(108, 28)
        Me.OptReplaceMemo.TabIndex = 32
        Me.OptReplaceMemo.TabStop = True
        Me.OptReplaceMemo.Text = "Replace Memo"
        Me.OptReplaceMemo.UseVisualStyleBackColor = False
        '
        'OptAddMemo
        '
        Me.OptAddMemo.BackColor = System.Drawing.SystemColors.Control
        Me.OptAddMemo.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAddMemo.Font = New System.Drawing.Font("Verdana", 6.79!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAddMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAddMemo.Location = New System.Drawing.Point(124, 71)
        Me.OptAddMemo.Name = "OptAddMemo"
        Me.OptAddMemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAddMemo.Size = New System.Drawing.Size(108, 28)
        Me.OptAddMemo.TabIndex = 31
        Me.OptAddMemo.TabStop = True
        Me.OptAddMemo.Text = "Add to Memo"
        Me.OptAddMemo.UseVisualStyleBackColor = False
        '
        'OptUseMemo
        '
        Me.OptUseMemo.BackColor = System.Drawing.SystemColors.Control
        Me.OptUseMemo.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptUseMemo.Font = New System.Drawing.Font("Verdana", 6.79!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUseMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptUseMemo.Location = New System.Drawing.Point(27, 71)
        Me.OptUseMemo.Name = "OptUseMemo"
        Me.OptUseMemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptUseMemo.Size = New System.Drawing.Size(90, 28)
        Me.OptUseMemo.TabIndex = 30
        Me.OptUseMemo.TabStop = True
        Me.OptUseMemo.Text = "Use Memo"
        Me.OptUseMemo.UseVisualStyleBackColor = False
        '
        'TxtMemo
        '
        Me.TxtMemo.AcceptsReturn = True
        Me.TxtMemo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMemo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMemo.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMemo.Location = New System.Drawing.Point(36, 36)
        Me.TxtMemo.MaxLength = 0
        Me.TxtMemo.Name = "TxtMemo"
        Me.TxtMemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMemo.Size = New System.Drawing.Size(284, 21)
        Me.TxtMemo.TabIndex = 18
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CmbCat)
        Me.Frame4.Controls.Add(Me.OptCatUse)
        Me.Frame4.Controls.Add(Me.OptCatNone)
        Me.Frame4.Controls.Add(Me.LblCat)
        Me.Frame4.Controls.Add(Me.LblCatRqd)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(53, 27)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(320, 154)
        Me.Frame4.TabIndex = 11
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Categories"
        '
        'CmbCat
        '
        Me.CmbCat.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCat.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCat.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCat.Location = New System.Drawing.Point(82, 106)
        Me.CmbCat.Name = "CmbCat"
        Me.CmbCat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCat.Size = New System.Drawing.Size(213, 21)
        Me.CmbCat.Sorted = True
        Me.CmbCat.TabIndex = 14
        '
        'OptCatUse
        '
        Me.OptCatUse.BackColor = System.Drawing.SystemColors.Control
        Me.OptCatUse.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptCatUse.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCatUse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCatUse.Location = New System.Drawing.Point(71, 72)
        Me.OptCatUse.Name = "OptCatUse"
        Me.OptCatUse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptCatUse.Size = New System.Drawing.Size(178, 28)
        Me.OptCatUse.TabIndex = 13
        Me.OptCatUse.TabStop = True
        Me.OptCatUse.Text = "Use selected Category"
        Me.OptCatUse.UseVisualStyleBackColor = False
        '
        'OptCatNone
        '
        Me.OptCatNone.BackColor = System.Drawing.SystemColors.Control
        Me.OptCatNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptCatNone.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCatNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCatNone.Location = New System.Drawing.Point(71, 44)
        Me.OptCatNone.Name = "OptCatNone"
        Me.OptCatNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptCatNone.Size = New System.Drawing.Size(178, 28)
        Me.OptCatNone.TabIndex = 12
        Me.OptCatNone.TabStop = True
        Me.OptCatNone.Text = "No Category needed"
        Me.OptCatNone.UseVisualStyleBackColor = False
        '
        'LblCat
        '
        Me.LblCat.BackColor = System.Drawing.SystemColors.Control
        Me.LblCat.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCat.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblCat.Location = New System.Drawing.Point(30, 21)
        Me.LblCat.Name = "LblCat"
        Me.LblCat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCat.Size = New System.Drawing.Size(178, 23)
        Me.LblCat.TabIndex = 16
        Me.LblCat.Text = "Categories are not used"
        '
        'LblCatRqd
        '
        Me.LblCatRqd.BackColor = System.Drawing.SystemColors.Control
        Me.LblCatRqd.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCatRqd.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCatRqd.ForeColor = System.Drawing.SystemColors.Highlight
        Me.LblCatRqd.Location = New System.Drawing.Point(238, 21)
        Me.LblCatRqd.Name = "LblCatRqd"
        Me.LblCatRqd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCatRqd.Size = New System.Drawing.Size(69, 19)
        Me.LblCatRqd.TabIndex = 15
        Me.LblCatRqd.Text = "Optional"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CmbDelivery)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.OptJobNone)
        Me.Frame5.Controls.Add(Me.OptJobUse)
        Me.Frame5.Controls.Add(Me.CmbJob)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(54, 196)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(320, 217)
        Me.Frame5.TabIndex = 5
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Jobs and Delivery Status"
        '
        'CmbDelivery
        '
        Me.CmbDelivery.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDelivery.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDelivery.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDelivery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDelivery.Location = New System.Drawing.Point(81, 176)
        Me.CmbDelivery.Name = "CmbDelivery"
        Me.CmbDelivery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDelivery.Size = New System.Drawing.Size(213, 21)
        Me.CmbDelivery.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(29, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(101, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Delivery Status"
        '
        'OptJobNone
        '
        Me.OptJobNone.BackColor = System.Drawing.SystemColors.Control
        Me.OptJobNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptJobNone.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptJobNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptJobNone.Location = New System.Drawing.Point(71, 43)
        Me.OptJobNone.Name = "OptJobNone"
        Me.OptJobNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptJobNone.Size = New System.Drawing.Size(178, 28)
        Me.OptJobNone.TabIndex = 8
        Me.OptJobNone.TabStop = True
        Me.OptJobNone.Text = "No Job needed"
        Me.OptJobNone.UseVisualStyleBackColor = False
        '
        'OptJobUse
        '
        Me.OptJobUse.BackColor = System.Drawing.SystemColors.Control
        Me.OptJobUse.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptJobUse.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptJobUse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptJobUse.Location = New System.Drawing.Point(71, 73)
        Me.OptJobUse.Name = "OptJobUse"
        Me.OptJobUse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptJobUse.Size = New System.Drawing.Size(178, 28)
        Me.OptJobUse.TabIndex = 7
        Me.OptJobUse.TabStop = True
        Me.OptJobUse.Text = "Use selected Job"
        Me.OptJobUse.UseVisualStyleBackColor = False
        '
        'CmbJob
        '
        Me.CmbJob.BackColor = System.Drawing.SystemColors.Window
        Me.CmbJob.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbJob.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbJob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbJob.Location = New System.Drawing.Point(81, 107)
        Me.CmbJob.Name = "CmbJob"
        Me.CmbJob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbJob.Size = New System.Drawing.Size(213, 21)
        Me.CmbJob.Sorted = True
        Me.CmbJob.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(238, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 19)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Optional"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(29, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(134, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Jobs are"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TxtComment)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(407, 196)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(346, 90)
        Me.Frame7.TabIndex = 3
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Invoice Comment"
        '
        'TxtComment
        '
        Me.TxtComment.AcceptsReturn = True
        Me.TxtComment.BackColor = System.Drawing.SystemColors.Window
        Me.TxtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtComment.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtComment.Location = New System.Drawing.Point(36, 36)
        Me.TxtComment.MaxLength = 0
        Me.TxtComment.Name = "TxtComment"
        Me.TxtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComment.Size = New System.Drawing.Size(284, 21)
        Me.TxtComment.TabIndex = 4
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(54, 570)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(699, 72)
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
        Me.Command1.Location = New System.Drawing.Point(62, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(504, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 1
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'FilterINV2
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(808, 663)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterINV2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoicing Options"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents OptUseLong As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CmbDelivery As System.Windows.Forms.ComboBox
End Class
