<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FilterINV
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
	Public WithEvents OptORD As System.Windows.Forms.RadioButton
	Public WithEvents OptINV As System.Windows.Forms.RadioButton
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents OptAssAss As System.Windows.Forms.RadioButton
	Public WithEvents OptAssOnly As System.Windows.Forms.RadioButton
	Public WithEvents OptMemAss As System.Windows.Forms.RadioButton
	Public WithEvents OptMemOnly As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents OptMBList As System.Windows.Forms.RadioButton
	Public WithEvents OptItem As System.Windows.Forms.RadioButton
	Public WithEvents OptStatus As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents CmbGroups As System.Windows.Forms.ComboBox
	Public WithEvents OptSelectGroup As System.Windows.Forms.RadioButton
	Public WithEvents OptSelectMem As System.Windows.Forms.RadioButton
	Public WithEvents LstMembers As System.Windows.Forms.CheckedListBox
	Public WithEvents LblAssoc As System.Windows.Forms.Label
	Public WithEvents FrameMembers As System.Windows.Forms.GroupBox
	Public WithEvents CmdHelp As System.Windows.Forms.Button
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterINV))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.OptORD = New System.Windows.Forms.RadioButton()
        Me.OptINV = New System.Windows.Forms.RadioButton()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.ChkInvoiced = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OptName = New System.Windows.Forms.RadioButton()
        Me.OptCode = New System.Windows.Forms.RadioButton()
        Me.DG = New System.Windows.Forms.DataGridView()
        Me.QtyCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.OptAssAss = New System.Windows.Forms.RadioButton()
        Me.OptAssOnly = New System.Windows.Forms.RadioButton()
        Me.OptMemAss = New System.Windows.Forms.RadioButton()
        Me.OptMemOnly = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.OptMBList = New System.Windows.Forms.RadioButton()
        Me.OptItem = New System.Windows.Forms.RadioButton()
        Me.OptStatus = New System.Windows.Forms.RadioButton()
        Me.FrameMembers = New System.Windows.Forms.GroupBox()
        Me.OptSelectLists = New System.Windows.Forms.RadioButton()
        Me.LblM3 = New System.Windows.Forms.Label()
        Me.LblM2 = New System.Windows.Forms.Label()
        Me.LblM1 = New System.Windows.Forms.Label()
        Me.FrameTicks = New System.Windows.Forms.GroupBox()
        Me.Chk3 = New System.Windows.Forms.CheckBox()
        Me.Chk2 = New System.Windows.Forms.CheckBox()
        Me.Chk1 = New System.Windows.Forms.CheckBox()
        Me.CmbList3 = New System.Windows.Forms.ComboBox()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.CmbList1 = New System.Windows.Forms.ComboBox()
        Me.CmbList2 = New System.Windows.Forms.ComboBox()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.CmbGroups = New System.Windows.Forms.ComboBox()
        Me.OptSelectGroup = New System.Windows.Forms.RadioButton()
        Me.OptSelectMem = New System.Windows.Forms.RadioButton()
        Me.LstMembers = New System.Windows.Forms.CheckedListBox()
        Me.LblAssoc = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.CmdHelp = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.GroupBoxIdents = New System.Windows.Forms.GroupBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.ChkOne = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OptSelectIdentifiers = New System.Windows.Forms.RadioButton()
        Me.TxtIdents = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameMembers.SuspendLayout()
        Me.FrameTicks.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBoxIdents.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.OptORD)
        Me.Frame8.Controls.Add(Me.OptINV)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(45, 18)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(348, 101)
        Me.Frame8.TabIndex = 29
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Invoice Type"
        '
        'OptORD
        '
        Me.OptORD.BackColor = System.Drawing.SystemColors.Control
        Me.OptORD.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptORD.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptORD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptORD.Location = New System.Drawing.Point(124, 64)
        Me.OptORD.Name = "OptORD"
        Me.OptORD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptORD.Size = New System.Drawing.Size(108, 19)
        Me.OptORD.TabIndex = 31
        Me.OptORD.TabStop = True
        Me.OptORD.Text = "Orders"
        Me.OptORD.UseVisualStyleBackColor = False
        '
        'OptINV
        '
        Me.OptINV.BackColor = System.Drawing.SystemColors.Control
        Me.OptINV.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptINV.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptINV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptINV.Location = New System.Drawing.Point(124, 31)
        Me.OptINV.Name = "OptINV"
        Me.OptINV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptINV.Size = New System.Drawing.Size(108, 19)
        Me.OptINV.TabIndex = 30
        Me.OptINV.TabStop = True
        Me.OptINV.Text = "Invoices"
        Me.OptINV.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.ChkInvoiced)
        Me.Frame7.Controls.Add(Me.Label2)
        Me.Frame7.Controls.Add(Me.OptName)
        Me.Frame7.Controls.Add(Me.OptCode)
        Me.Frame7.Controls.Add(Me.DG)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(909, 189)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(284, 344)
        Me.Frame7.TabIndex = 22
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Items to Invoice"
        '
        'ChkInvoiced
        '
        Me.ChkInvoiced.AutoSize = True
        Me.ChkInvoiced.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkInvoiced.Location = New System.Drawing.Point(29, 308)
        Me.ChkInvoiced.Name = "ChkInvoiced"
        Me.ChkInvoiced.Size = New System.Drawing.Size(218, 17)
        Me.ChkInvoiced.TabIndex = 46
        Me.ChkInvoiced.Text = "Exclude if invoiced within 30 days"
        Me.ChkInvoiced.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 260)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(62, 19)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Display"
        '
        'OptName
        '
        Me.OptName.BackColor = System.Drawing.SystemColors.Control
        Me.OptName.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptName.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptName.Location = New System.Drawing.Point(94, 281)
        Me.OptName.Name = "OptName"
        Me.OptName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptName.Size = New System.Drawing.Size(95, 19)
        Me.OptName.TabIndex = 40
        Me.OptName.TabStop = True
        Me.OptName.Text = "Item Name"
        Me.OptName.UseVisualStyleBackColor = False
        '
        'OptCode
        '
        Me.OptCode.BackColor = System.Drawing.SystemColors.Control
        Me.OptCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptCode.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCode.Location = New System.Drawing.Point(94, 257)
        Me.OptCode.Name = "OptCode"
        Me.OptCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptCode.Size = New System.Drawing.Size(110, 19)
        Me.OptCode.TabIndex = 39
        Me.OptCode.TabStop = True
        Me.OptCode.Text = "Item Number"
        Me.OptCode.UseVisualStyleBackColor = False
        '
        'DG
        '
        Me.DG.AllowUserToAddRows = False
        Me.DG.AllowUserToDeleteRows = False
        Me.DG.AllowUserToResizeRows = False
        Me.DG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.QtyCol, Me.Item})
        Me.DG.Location = New System.Drawing.Point(23, 28)
        Me.DG.Name = "DG"
        Me.DG.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DG.Size = New System.Drawing.Size(229, 204)
        Me.DG.TabIndex = 38
        '
        'QtyCol
        '
        Me.QtyCol.HeaderText = "Qty"
        Me.QtyCol.MaxInputLength = 10
        Me.QtyCol.Name = "QtyCol"
        Me.QtyCol.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QtyCol.ToolTipText = "Enter the quantity"
        Me.QtyCol.Width = 45
        '
        'Item
        '
        Me.Item.HeaderText = "Item"
        Me.Item.Name = "Item"
        Me.Item.ReadOnly = True
        Me.Item.Width = 180
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.OptAssAss)
        Me.Frame5.Controls.Add(Me.OptAssOnly)
        Me.Frame5.Controls.Add(Me.OptMemAss)
        Me.Frame5.Controls.Add(Me.OptMemOnly)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(45, 137)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(348, 202)
        Me.Frame5.TabIndex = 17
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Invoice Recipient"
        '
        'OptAssAss
        '
        Me.OptAssAss.BackColor = System.Drawing.SystemColors.Control
        Me.OptAssAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAssAss.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAssAss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAssAss.Location = New System.Drawing.Point(124, 164)
        Me.OptAssAss.Name = "OptAssAss"
        Me.OptAssAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAssAss.Size = New System.Drawing.Size(143, 19)
        Me.OptAssAss.TabIndex = 35
        Me.OptAssAss.TabStop = True
        Me.OptAssAss.Text = "Associates only"
        Me.OptAssAss.UseVisualStyleBackColor = False
        '
        'OptAssOnly
        '
        Me.OptAssOnly.BackColor = System.Drawing.SystemColors.Control
        Me.OptAssOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAssOnly.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAssOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAssOnly.Location = New System.Drawing.Point(124, 113)
        Me.OptAssOnly.Name = "OptAssOnly"
        Me.OptAssOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAssOnly.Size = New System.Drawing.Size(143, 19)
        Me.OptAssOnly.TabIndex = 27
        Me.OptAssOnly.TabStop = True
        Me.OptAssOnly.Text = "Associates only"
        Me.OptAssOnly.UseVisualStyleBackColor = False
        '
        'OptMemAss
        '
        Me.OptMemAss.BackColor = System.Drawing.SystemColors.Control
        Me.OptMemAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMemAss.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMemAss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMemAss.Location = New System.Drawing.Point(124, 83)
        Me.OptMemAss.Name = "OptMemAss"
        Me.OptMemAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMemAss.Size = New System.Drawing.Size(174, 19)
        Me.OptMemAss.TabIndex = 19
        Me.OptMemAss.TabStop = True
        Me.OptMemAss.Text = "Members and Associates"
        Me.OptMemAss.UseVisualStyleBackColor = False
        '
        'OptMemOnly
        '
        Me.OptMemOnly.BackColor = System.Drawing.SystemColors.Control
        Me.OptMemOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMemOnly.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMemOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMemOnly.Location = New System.Drawing.Point(124, 52)
        Me.OptMemOnly.Name = "OptMemOnly"
        Me.OptMemOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMemOnly.Size = New System.Drawing.Size(134, 19)
        Me.OptMemOnly.TabIndex = 18
        Me.OptMemOnly.TabStop = True
        Me.OptMemOnly.Text = "Members only"
        Me.OptMemOnly.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(27, 145)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 19)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Associates Invoice"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(27, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(122, 19)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Members Invoice"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.LblNote)
        Me.Frame4.Controls.Add(Me.OptMBList)
        Me.Frame4.Controls.Add(Me.OptItem)
        Me.Frame4.Controls.Add(Me.OptStatus)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(45, 357)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(348, 176)
        Me.Frame4.TabIndex = 14
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Invoice Method"
        '
        'LblNote
        '
        Me.LblNote.BackColor = System.Drawing.SystemColors.Control
        Me.LblNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNote.Font = New System.Drawing.Font("Verdana", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNote.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblNote.Location = New System.Drawing.Point(27, 117)
        Me.LblNote.Name = "LblNote"
        Me.LblNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNote.Size = New System.Drawing.Size(305, 48)
        Me.LblNote.TabIndex = 35
        Me.LblNote.Text = "All selected Members will be invoiced the same selected Items"
        '
        'OptMBList
        '
        Me.OptMBList.BackColor = System.Drawing.SystemColors.Control
        Me.OptMBList.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMBList.Enabled = False
        Me.OptMBList.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMBList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMBList.Location = New System.Drawing.Point(45, 86)
        Me.OptMBList.Name = "OptMBList"
        Me.OptMBList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMBList.Size = New System.Drawing.Size(216, 19)
        Me.OptMBList.TabIndex = 26
        Me.OptMBList.TabStop = True
        Me.OptMBList.Text = "Use Member Item List"
        Me.OptMBList.UseVisualStyleBackColor = False
        '
        'OptItem
        '
        Me.OptItem.BackColor = System.Drawing.SystemColors.Control
        Me.OptItem.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptItem.Enabled = False
        Me.OptItem.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptItem.Location = New System.Drawing.Point(45, 27)
        Me.OptItem.Name = "OptItem"
        Me.OptItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptItem.Size = New System.Drawing.Size(196, 19)
        Me.OptItem.TabIndex = 16
        Me.OptItem.TabStop = True
        Me.OptItem.Text = "Invoice selected Items"
        Me.OptItem.UseVisualStyleBackColor = False
        '
        'OptStatus
        '
        Me.OptStatus.BackColor = System.Drawing.SystemColors.Control
        Me.OptStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptStatus.Enabled = False
        Me.OptStatus.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptStatus.Location = New System.Drawing.Point(45, 56)
        Me.OptStatus.Name = "OptStatus"
        Me.OptStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptStatus.Size = New System.Drawing.Size(216, 19)
        Me.OptStatus.TabIndex = 15
        Me.OptStatus.TabStop = True
        Me.OptStatus.Text = "Match Item to Member Type"
        Me.OptStatus.UseVisualStyleBackColor = False
        '
        'FrameMembers
        '
        Me.FrameMembers.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMembers.Controls.Add(Me.OptSelectLists)
        Me.FrameMembers.Controls.Add(Me.LblM3)
        Me.FrameMembers.Controls.Add(Me.LblM2)
        Me.FrameMembers.Controls.Add(Me.LblM1)
        Me.FrameMembers.Controls.Add(Me.FrameTicks)
        Me.FrameMembers.Controls.Add(Me.CmbList3)
        Me.FrameMembers.Controls.Add(Me.LblList3)
        Me.FrameMembers.Controls.Add(Me.CmbList1)
        Me.FrameMembers.Controls.Add(Me.CmbList2)
        Me.FrameMembers.Controls.Add(Me.LblList2)
        Me.FrameMembers.Controls.Add(Me.LblList1)
        Me.FrameMembers.Controls.Add(Me.CmbGroups)
        Me.FrameMembers.Controls.Add(Me.OptSelectGroup)
        Me.FrameMembers.Controls.Add(Me.OptSelectMem)
        Me.FrameMembers.Controls.Add(Me.LstMembers)
        Me.FrameMembers.Controls.Add(Me.LblAssoc)
        Me.FrameMembers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMembers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMembers.Location = New System.Drawing.Point(432, 18)
        Me.FrameMembers.Name = "FrameMembers"
        Me.FrameMembers.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMembers.Size = New System.Drawing.Size(443, 515)
        Me.FrameMembers.TabIndex = 3
        Me.FrameMembers.TabStop = False
        Me.FrameMembers.Text = "Member Selection"
        '
        'OptSelectLists
        '
        Me.OptSelectLists.BackColor = System.Drawing.SystemColors.Control
        Me.OptSelectLists.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSelectLists.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSelectLists.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptSelectLists.Location = New System.Drawing.Point(147, 333)
        Me.OptSelectLists.Name = "OptSelectLists"
        Me.OptSelectLists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSelectLists.Size = New System.Drawing.Size(143, 19)
        Me.OptSelectLists.TabIndex = 44
        Me.OptSelectLists.TabStop = True
        Me.OptSelectLists.Text = "Use Custom Lists"
        Me.OptSelectLists.UseVisualStyleBackColor = False
        '
        'LblM3
        '
        Me.LblM3.BackColor = System.Drawing.SystemColors.Control
        Me.LblM3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblM3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblM3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblM3.Location = New System.Drawing.Point(76, 247)
        Me.LblM3.Name = "LblM3"
        Me.LblM3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblM3.Size = New System.Drawing.Size(65, 19)
        Me.LblM3.TabIndex = 43
        Me.LblM3.Text = "Method 2"
        '
        'LblM2
        '
        Me.LblM2.BackColor = System.Drawing.SystemColors.Control
        Me.LblM2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblM2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblM2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblM2.Location = New System.Drawing.Point(76, 336)
        Me.LblM2.Name = "LblM2"
        Me.LblM2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblM2.Size = New System.Drawing.Size(65, 19)
        Me.LblM2.TabIndex = 42
        Me.LblM2.Text = "Method 3"
        '
        'LblM1
        '
        Me.LblM1.BackColor = System.Drawing.SystemColors.Control
        Me.LblM1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblM1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblM1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblM1.Location = New System.Drawing.Point(68, 34)
        Me.LblM1.Name = "LblM1"
        Me.LblM1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblM1.Size = New System.Drawing.Size(73, 19)
        Me.LblM1.TabIndex = 41
        Me.LblM1.Text = "Method 1"
        '
        'FrameTicks
        '
        Me.FrameTicks.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTicks.Controls.Add(Me.Chk3)
        Me.FrameTicks.Controls.Add(Me.Chk2)
        Me.FrameTicks.Controls.Add(Me.Chk1)
        Me.FrameTicks.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTicks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTicks.Location = New System.Drawing.Point(187, 367)
        Me.FrameTicks.Name = "FrameTicks"
        Me.FrameTicks.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTicks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTicks.Size = New System.Drawing.Size(64, 130)
        Me.FrameTicks.TabIndex = 40
        Me.FrameTicks.TabStop = False
        Me.FrameTicks.Text = "Select"
        '
        'Chk3
        '
        Me.Chk3.BackColor = System.Drawing.SystemColors.Control
        Me.Chk3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk3.Location = New System.Drawing.Point(25, 94)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk3.Size = New System.Drawing.Size(23, 19)
        Me.Chk3.TabIndex = 46
        Me.Chk3.UseVisualStyleBackColor = False
        '
        'Chk2
        '
        Me.Chk2.BackColor = System.Drawing.SystemColors.Control
        Me.Chk2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk2.Location = New System.Drawing.Point(25, 61)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk2.Size = New System.Drawing.Size(23, 19)
        Me.Chk2.TabIndex = 45
        Me.Chk2.UseVisualStyleBackColor = False
        '
        'Chk1
        '
        Me.Chk1.BackColor = System.Drawing.SystemColors.Control
        Me.Chk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chk1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chk1.Location = New System.Drawing.Point(25, 28)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chk1.Size = New System.Drawing.Size(23, 19)
        Me.Chk1.TabIndex = 44
        Me.Chk1.UseVisualStyleBackColor = False
        '
        'CmbList3
        '
        Me.CmbList3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList3.Location = New System.Drawing.Point(265, 460)
        Me.CmbList3.Name = "CmbList3"
        Me.CmbList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList3.Size = New System.Drawing.Size(152, 21)
        Me.CmbList3.Sorted = True
        Me.CmbList3.TabIndex = 39
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(34, 460)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(143, 19)
        Me.LblList3.TabIndex = 38
        Me.LblList3.Text = "3"
        '
        'CmbList1
        '
        Me.CmbList1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList1.Location = New System.Drawing.Point(265, 393)
        Me.CmbList1.Name = "CmbList1"
        Me.CmbList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList1.Size = New System.Drawing.Size(152, 21)
        Me.CmbList1.Sorted = True
        Me.CmbList1.TabIndex = 35
        '
        'CmbList2
        '
        Me.CmbList2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbList2.Location = New System.Drawing.Point(265, 425)
        Me.CmbList2.Name = "CmbList2"
        Me.CmbList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbList2.Size = New System.Drawing.Size(152, 21)
        Me.CmbList2.Sorted = True
        Me.CmbList2.TabIndex = 34
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(34, 428)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(143, 19)
        Me.LblList2.TabIndex = 37
        Me.LblList2.Text = "2"
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(34, 393)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(143, 19)
        Me.LblList1.TabIndex = 36
        Me.LblList1.Text = "1"
        '
        'CmbGroups
        '
        Me.CmbGroups.BackColor = System.Drawing.SystemColors.Window
        Me.CmbGroups.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbGroups.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbGroups.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbGroups.Location = New System.Drawing.Point(79, 282)
        Me.CmbGroups.Name = "CmbGroups"
        Me.CmbGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbGroups.Size = New System.Drawing.Size(267, 21)
        Me.CmbGroups.Sorted = True
        Me.CmbGroups.TabIndex = 25
        '
        'OptSelectGroup
        '
        Me.OptSelectGroup.BackColor = System.Drawing.SystemColors.Control
        Me.OptSelectGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSelectGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSelectGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptSelectGroup.Location = New System.Drawing.Point(147, 244)
        Me.OptSelectGroup.Name = "OptSelectGroup"
        Me.OptSelectGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSelectGroup.Size = New System.Drawing.Size(135, 19)
        Me.OptSelectGroup.TabIndex = 24
        Me.OptSelectGroup.TabStop = True
        Me.OptSelectGroup.Text = "Select a Group"
        Me.OptSelectGroup.UseVisualStyleBackColor = False
        '
        'OptSelectMem
        '
        Me.OptSelectMem.BackColor = System.Drawing.SystemColors.Control
        Me.OptSelectMem.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSelectMem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSelectMem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptSelectMem.Location = New System.Drawing.Point(147, 31)
        Me.OptSelectMem.Name = "OptSelectMem"
        Me.OptSelectMem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSelectMem.Size = New System.Drawing.Size(174, 19)
        Me.OptSelectMem.TabIndex = 23
        Me.OptSelectMem.TabStop = True
        Me.OptSelectMem.Text = "Select Member Types"
        Me.OptSelectMem.UseVisualStyleBackColor = False
        '
        'LstMembers
        '
        Me.LstMembers.BackColor = System.Drawing.SystemColors.Window
        Me.LstMembers.CheckOnClick = True
        Me.LstMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstMembers.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstMembers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstMembers.Location = New System.Drawing.Point(71, 62)
        Me.LstMembers.Name = "LstMembers"
        Me.LstMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstMembers.Size = New System.Drawing.Size(267, 132)
        Me.LstMembers.Sorted = True
        Me.LstMembers.TabIndex = 4
        '
        'LblAssoc
        '
        Me.LblAssoc.BackColor = System.Drawing.SystemColors.Control
        Me.LblAssoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAssoc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAssoc.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblAssoc.Location = New System.Drawing.Point(68, 208)
        Me.LblAssoc.Name = "LblAssoc"
        Me.LblAssoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAssoc.Size = New System.Drawing.Size(356, 19)
        Me.LblAssoc.TabIndex = 33
        Me.LblAssoc.Text = "(Associates are excluded)"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CmdHelp)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(45, 551)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(1148, 72)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'CmdHelp
        '
        Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHelp.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHelp.Location = New System.Drawing.Point(504, 27)
        Me.CmdHelp.Name = "CmdHelp"
        Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHelp.Size = New System.Drawing.Size(89, 28)
        Me.CmdHelp.TabIndex = 32
        Me.CmdHelp.Text = "Help"
        Me.CmdHelp.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(934, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 2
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
        Me.Command1.Location = New System.Drawing.Point(98, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'GroupBoxIdents
        '
        Me.GroupBoxIdents.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxIdents.Controls.Add(Me.ChkAll)
        Me.GroupBoxIdents.Controls.Add(Me.ChkOne)
        Me.GroupBoxIdents.Controls.Add(Me.Label5)
        Me.GroupBoxIdents.Controls.Add(Me.OptSelectIdentifiers)
        Me.GroupBoxIdents.Controls.Add(Me.TxtIdents)
        Me.GroupBoxIdents.Controls.Add(Me.Label4)
        Me.GroupBoxIdents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIdents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxIdents.Location = New System.Drawing.Point(909, 18)
        Me.GroupBoxIdents.Name = "GroupBoxIdents"
        Me.GroupBoxIdents.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxIdents.Size = New System.Drawing.Size(284, 146)
        Me.GroupBoxIdents.TabIndex = 30
        Me.GroupBoxIdents.TabStop = False
        Me.GroupBoxIdents.Text = "Use Identifiers"
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Location = New System.Drawing.Point(162, 66)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(90, 17)
        Me.ChkAll.TabIndex = 45
        Me.ChkAll.Text = "Must have All"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'ChkOne
        '
        Me.ChkOne.AutoSize = True
        Me.ChkOne.Location = New System.Drawing.Point(54, 66)
        Me.ChkOne.Name = "ChkOne"
        Me.ChkOne.Size = New System.Drawing.Size(95, 17)
        Me.ChkOne.TabIndex = 44
        Me.ChkOne.Text = "One is enough"
        Me.ChkOne.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 19)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Method 4"
        '
        'OptSelectIdentifiers
        '
        Me.OptSelectIdentifiers.BackColor = System.Drawing.SystemColors.Control
        Me.OptSelectIdentifiers.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSelectIdentifiers.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSelectIdentifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptSelectIdentifiers.Location = New System.Drawing.Point(95, 31)
        Me.OptSelectIdentifiers.Name = "OptSelectIdentifiers"
        Me.OptSelectIdentifiers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSelectIdentifiers.Size = New System.Drawing.Size(174, 19)
        Me.OptSelectIdentifiers.TabIndex = 42
        Me.OptSelectIdentifiers.TabStop = True
        Me.OptSelectIdentifiers.Text = "Select Identifiers Only"
        Me.OptSelectIdentifiers.UseVisualStyleBackColor = False
        '
        'TxtIdents
        '
        Me.TxtIdents.AcceptsReturn = True
        Me.TxtIdents.BackColor = System.Drawing.Color.White
        Me.TxtIdents.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIdents.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtIdents.Location = New System.Drawing.Point(130, 101)
        Me.TxtIdents.MaxLength = 0
        Me.TxtIdents.Name = "TxtIdents"
        Me.TxtIdents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIdents.Size = New System.Drawing.Size(122, 22)
        Me.TxtIdents.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 19)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Select Identifiers"
        '
        'FilterINV
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(1226, 646)
        Me.Controls.Add(Me.GroupBoxIdents)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.FrameMembers)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.Name = "FilterINV"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoicing Options"
        Me.Frame8.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameMembers.ResumeLayout(False)
        Me.FrameTicks.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.GroupBoxIdents.ResumeLayout(False)
        Me.GroupBoxIdents.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DG As System.Windows.Forms.DataGridView
    Friend WithEvents QtyCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LblNote As System.Windows.Forms.Label
    Public WithEvents OptSelectLists As System.Windows.Forms.RadioButton
    Public WithEvents LblM3 As System.Windows.Forms.Label
    Public WithEvents LblM2 As System.Windows.Forms.Label
    Public WithEvents LblM1 As System.Windows.Forms.Label
    Public WithEvents FrameTicks As System.Windows.Forms.GroupBox
    Public WithEvents Chk3 As System.Windows.Forms.CheckBox
    Public WithEvents Chk2 As System.Windows.Forms.CheckBox
    Public WithEvents Chk1 As System.Windows.Forms.CheckBox
    Public WithEvents CmbList3 As System.Windows.Forms.ComboBox
    Public WithEvents LblList3 As System.Windows.Forms.Label
    Public WithEvents CmbList1 As System.Windows.Forms.ComboBox
    Public WithEvents CmbList2 As System.Windows.Forms.ComboBox
    Public WithEvents LblList2 As System.Windows.Forms.Label
    Public WithEvents LblList1 As System.Windows.Forms.Label
    Public WithEvents GroupBoxIdents As System.Windows.Forms.GroupBox
    Public WithEvents TxtIdents As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents OptSelectIdentifiers As System.Windows.Forms.RadioButton
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOne As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInvoiced As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents OptName As System.Windows.Forms.RadioButton
    Public WithEvents OptCode As System.Windows.Forms.RadioButton
#End Region 
End Class
