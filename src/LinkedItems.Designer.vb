<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinkedItems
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

    Public ToolTip1 As ToolTip
    Public WithEvents CmbDefItem1 As ComboBox
    Public WithEvents CmbDefItem3 As ComboBox
    Public WithEvents CmbDefItem2 As ComboBox
    Public WithEvents CmbDefItemFld3 As ComboBox
    Public WithEvents TxtDefItemList3 As TextBox
    Public WithEvents TxtDefItemList2 As TextBox
    Public WithEvents CmbDefItemFld1 As ComboBox
    Public WithEvents CmbDefItemFld2 As ComboBox
    Public WithEvents TxtDefItemFld1 As TextBox
    Public WithEvents TxtDefItemFld2 As TextBox
    Public WithEvents TxtDefItemFld3 As TextBox
    Public WithEvents LblItmMember As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents FrameItemDetails As GroupBox
    Public WithEvents OptItems As RadioButton
    Public WithEvents OptMembers As RadioButton
    Public WithEvents Frame4 As GroupBox
    Public WithEvents TxtDefinedFld3 As TextBox
    Public WithEvents CmbMemID As ComboBox
    Public WithEvents TxtDefinedFld2 As TextBox
    Public WithEvents TxtDefinedFld1 As TextBox
    Public WithEvents CmbFld2 As ComboBox
    Public WithEvents CmbFld1 As ComboBox
    Public WithEvents TxtDefinedList2 As TextBox
    Public WithEvents TxtDefinedList3 As TextBox
    Public WithEvents CmbFld3 As ComboBox
    Public WithEvents CmbDefine2 As ComboBox
    Public WithEvents CmbDefine3 As ComboBox
    Public WithEvents CmbDefine1 As ComboBox
    Public WithEvents Label4 As Label
    Public WithEvents LblFld3 As Label
    Public WithEvents LblFld2 As Label
    Public WithEvents LblFld1 As Label
    Public WithEvents LblList3 As Label
    Public WithEvents LblList2 As Label
    Public WithEvents LblList1 As Label
    Public WithEvents LblMember As Label
    Public WithEvents FrameMemberDetails As GroupBox
    Public WithEvents CmdExcluse As Button
    Public WithEvents Label2 As Label
    Public WithEvents Frame1 As GroupBox
    Public WithEvents FrameItems As GroupBox
    Public WithEvents CmdOkay As Button
    Public WithEvents Cancel As Button
    Public WithEvents Frame2 As GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LinkedItems))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameItems = New System.Windows.Forms.GroupBox()
        Me.FrameItemDetails = New System.Windows.Forms.GroupBox()
        Me.CmbDefItem1 = New System.Windows.Forms.ComboBox()
        Me.CmbDefItem3 = New System.Windows.Forms.ComboBox()
        Me.CmbDefItem2 = New System.Windows.Forms.ComboBox()
        Me.CmbDefItemFld3 = New System.Windows.Forms.ComboBox()
        Me.TxtDefItemList3 = New System.Windows.Forms.TextBox()
        Me.TxtDefItemList2 = New System.Windows.Forms.TextBox()
        Me.CmbDefItemFld1 = New System.Windows.Forms.ComboBox()
        Me.CmbDefItemFld2 = New System.Windows.Forms.ComboBox()
        Me.TxtDefItemFld1 = New System.Windows.Forms.TextBox()
        Me.TxtDefItemFld2 = New System.Windows.Forms.TextBox()
        Me.TxtDefItemFld3 = New System.Windows.Forms.TextBox()
        Me.LblItmMember = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.OptItems = New System.Windows.Forms.RadioButton()
        Me.OptMembers = New System.Windows.Forms.RadioButton()
        Me.FrameMemberDetails = New System.Windows.Forms.GroupBox()
        Me.TxtDefinedFld3 = New System.Windows.Forms.TextBox()
        Me.CmbMemID = New System.Windows.Forms.ComboBox()
        Me.TxtDefinedFld2 = New System.Windows.Forms.TextBox()
        Me.TxtDefinedFld1 = New System.Windows.Forms.TextBox()
        Me.CmbFld2 = New System.Windows.Forms.ComboBox()
        Me.CmbFld1 = New System.Windows.Forms.ComboBox()
        Me.TxtDefinedList2 = New System.Windows.Forms.TextBox()
        Me.TxtDefinedList3 = New System.Windows.Forms.TextBox()
        Me.CmbFld3 = New System.Windows.Forms.ComboBox()
        Me.CmbDefine2 = New System.Windows.Forms.ComboBox()
        Me.CmbDefine3 = New System.Windows.Forms.ComboBox()
        Me.CmbDefine1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblFld3 = New System.Windows.Forms.Label()
        Me.LblFld2 = New System.Windows.Forms.Label()
        Me.LblFld1 = New System.Windows.Forms.Label()
        Me.LblList3 = New System.Windows.Forms.Label()
        Me.LblList2 = New System.Windows.Forms.Label()
        Me.LblList1 = New System.Windows.Forms.Label()
        Me.LblMember = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdExcluse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.FrameItems.SuspendLayout()
        Me.FrameItemDetails.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameMemberDetails.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameItems
        '
        Me.FrameItems.BackColor = System.Drawing.SystemColors.Control
        Me.FrameItems.Controls.Add(Me.FrameItemDetails)
        Me.FrameItems.Controls.Add(Me.Frame4)
        Me.FrameItems.Controls.Add(Me.FrameMemberDetails)
        Me.FrameItems.Controls.Add(Me.Frame1)
        Me.FrameItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameItems.Location = New System.Drawing.Point(53, 18)
        Me.FrameItems.Name = "FrameItems"
        Me.FrameItems.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameItems.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameItems.Size = New System.Drawing.Size(818, 541)
        Me.FrameItems.TabIndex = 3
        Me.FrameItems.TabStop = False
        Me.FrameItems.Text = "Linked Items"
        '
        'FrameItemDetails
        '
        Me.FrameItemDetails.BackColor = System.Drawing.SystemColors.Control
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItem1)
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItem3)
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItem2)
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItemFld3)
        Me.FrameItemDetails.Controls.Add(Me.TxtDefItemList3)
        Me.FrameItemDetails.Controls.Add(Me.TxtDefItemList2)
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItemFld1)
        Me.FrameItemDetails.Controls.Add(Me.CmbDefItemFld2)
        Me.FrameItemDetails.Controls.Add(Me.TxtDefItemFld1)
        Me.FrameItemDetails.Controls.Add(Me.TxtDefItemFld2)
        Me.FrameItemDetails.Controls.Add(Me.TxtDefItemFld3)
        Me.FrameItemDetails.Controls.Add(Me.LblItmMember)
        Me.FrameItemDetails.Controls.Add(Me.Label12)
        Me.FrameItemDetails.Controls.Add(Me.Label11)
        Me.FrameItemDetails.Controls.Add(Me.Label9)
        Me.FrameItemDetails.Controls.Add(Me.Label8)
        Me.FrameItemDetails.Controls.Add(Me.Label6)
        Me.FrameItemDetails.Controls.Add(Me.Label5)
        Me.FrameItemDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameItemDetails.Location = New System.Drawing.Point(3500, 122)
        Me.FrameItemDetails.Name = "FrameItemDetails"
        Me.FrameItemDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameItemDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameItemDetails.Size = New System.Drawing.Size(742, 363)
        Me.FrameItemDetails.TabIndex = 30
        Me.FrameItemDetails.TabStop = False
        Me.FrameItemDetails.Text = "Item Settings"
        '
        'CmbDefItem1
        '
        Me.CmbDefItem1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItem1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItem1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItem1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItem1.Location = New System.Drawing.Point(289, 53)
        Me.CmbDefItem1.Name = "CmbDefItem1"
        Me.CmbDefItem1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItem1.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItem1.TabIndex = 41
        Me.CmbDefItem1.Text = "Combo1"
        '
        'CmbDefItem3
        '
        Me.CmbDefItem3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItem3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItem3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItem3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItem3.Location = New System.Drawing.Point(289, 133)
        Me.CmbDefItem3.Name = "CmbDefItem3"
        Me.CmbDefItem3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItem3.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItem3.TabIndex = 40
        Me.CmbDefItem3.Text = "Combo1"
        '
        'CmbDefItem2
        '
        Me.CmbDefItem2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItem2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItem2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItem2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItem2.Location = New System.Drawing.Point(289, 92)
        Me.CmbDefItem2.Name = "CmbDefItem2"
        Me.CmbDefItem2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItem2.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItem2.TabIndex = 39
        Me.CmbDefItem2.Text = "Combo1"
        '
        'CmbDefItemFld3
        '
        Me.CmbDefItemFld3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItemFld3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItemFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItemFld3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItemFld3.Location = New System.Drawing.Point(289, 267)
        Me.CmbDefItemFld3.Name = "CmbDefItemFld3"
        Me.CmbDefItemFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItemFld3.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItemFld3.TabIndex = 38
        Me.CmbDefItemFld3.Text = "Combo1"
        '
        'TxtDefItemList3
        '
        Me.TxtDefItemList3.AcceptsReturn = True
        Me.TxtDefItemList3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefItemList3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefItemList3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefItemList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefItemList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefItemList3.Location = New System.Drawing.Point(87, 133)
        Me.TxtDefItemList3.MaxLength = 0
        Me.TxtDefItemList3.Name = "TxtDefItemList3"
        Me.TxtDefItemList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefItemList3.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefItemList3.TabIndex = 37
        '
        'TxtDefItemList2
        '
        Me.TxtDefItemList2.AcceptsReturn = True
        Me.TxtDefItemList2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefItemList2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefItemList2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefItemList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefItemList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefItemList2.Location = New System.Drawing.Point(87, 92)
        Me.TxtDefItemList2.MaxLength = 0
        Me.TxtDefItemList2.Name = "TxtDefItemList2"
        Me.TxtDefItemList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefItemList2.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefItemList2.TabIndex = 36
        '
        'CmbDefItemFld1
        '
        Me.CmbDefItemFld1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItemFld1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItemFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItemFld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItemFld1.Location = New System.Drawing.Point(289, 185)
        Me.CmbDefItemFld1.Name = "CmbDefItemFld1"
        Me.CmbDefItemFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItemFld1.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItemFld1.TabIndex = 35
        Me.CmbDefItemFld1.Text = "Combo1"
        '
        'CmbDefItemFld2
        '
        Me.CmbDefItemFld2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefItemFld2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefItemFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefItemFld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefItemFld2.Location = New System.Drawing.Point(289, 225)
        Me.CmbDefItemFld2.Name = "CmbDefItemFld2"
        Me.CmbDefItemFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefItemFld2.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefItemFld2.TabIndex = 34
        Me.CmbDefItemFld2.Text = "Combo1"
        '
        'TxtDefItemFld1
        '
        Me.TxtDefItemFld1.AcceptsReturn = True
        Me.TxtDefItemFld1.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefItemFld1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefItemFld1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefItemFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefItemFld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefItemFld1.Location = New System.Drawing.Point(87, 181)
        Me.TxtDefItemFld1.MaxLength = 0
        Me.TxtDefItemFld1.Name = "TxtDefItemFld1"
        Me.TxtDefItemFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefItemFld1.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefItemFld1.TabIndex = 33
        '
        'TxtDefItemFld2
        '
        Me.TxtDefItemFld2.AcceptsReturn = True
        Me.TxtDefItemFld2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefItemFld2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefItemFld2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefItemFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefItemFld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefItemFld2.Location = New System.Drawing.Point(87, 225)
        Me.TxtDefItemFld2.MaxLength = 0
        Me.TxtDefItemFld2.Name = "TxtDefItemFld2"
        Me.TxtDefItemFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefItemFld2.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefItemFld2.TabIndex = 32
        '
        'TxtDefItemFld3
        '
        Me.TxtDefItemFld3.AcceptsReturn = True
        Me.TxtDefItemFld3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefItemFld3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefItemFld3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefItemFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefItemFld3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefItemFld3.Location = New System.Drawing.Point(87, 267)
        Me.TxtDefItemFld3.MaxLength = 0
        Me.TxtDefItemFld3.Name = "TxtDefItemFld3"
        Me.TxtDefItemFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefItemFld3.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefItemFld3.TabIndex = 31
        '
        'LblItmMember
        '
        Me.LblItmMember.BackColor = System.Drawing.SystemColors.Control
        Me.LblItmMember.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblItmMember.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblItmMember.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblItmMember.Location = New System.Drawing.Point(87, 56)
        Me.LblItmMember.Name = "LblItmMember"
        Me.LblItmMember.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblItmMember.Size = New System.Drawing.Size(116, 28)
        Me.LblItmMember.TabIndex = 48
        Me.LblItmMember.Text = "Member Type"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(484, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(160, 20)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "(Item Custom List)"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(484, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(170, 20)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "(Item Custom List)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(484, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(170, 20)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "(Item Custom List)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(484, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(170, 20)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "(Item Custom Field)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(483, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(170, 20)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "(Item Custom Field)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(484, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(170, 20)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "(Item Custom Field)"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.OptItems)
        Me.Frame4.Controls.Add(Me.OptMembers)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(414, 26)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(363, 74)
        Me.Frame4.TabIndex = 27
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Member or Item Settings"
        '
        'OptItems
        '
        Me.OptItems.BackColor = System.Drawing.SystemColors.Control
        Me.OptItems.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptItems.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptItems.Location = New System.Drawing.Point(203, 27)
        Me.OptItems.Name = "OptItems"
        Me.OptItems.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptItems.Size = New System.Drawing.Size(132, 28)
        Me.OptItems.TabIndex = 50
        Me.OptItems.TabStop = True
        Me.OptItems.Text = "Item Details"
        Me.OptItems.UseVisualStyleBackColor = False
        '
        'OptMembers
        '
        Me.OptMembers.BackColor = System.Drawing.SystemColors.Control
        Me.OptMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMembers.Font = New System.Drawing.Font("Verdana", 8.83!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMembers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMembers.Location = New System.Drawing.Point(40, 27)
        Me.OptMembers.Name = "OptMembers"
        Me.OptMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMembers.Size = New System.Drawing.Size(138, 28)
        Me.OptMembers.TabIndex = 49
        Me.OptMembers.TabStop = True
        Me.OptMembers.Text = "Member Details"
        Me.OptMembers.UseVisualStyleBackColor = False
        '
        'FrameMemberDetails
        '
        Me.FrameMemberDetails.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMemberDetails.Controls.Add(Me.TxtDefinedFld3)
        Me.FrameMemberDetails.Controls.Add(Me.CmbMemID)
        Me.FrameMemberDetails.Controls.Add(Me.TxtDefinedFld2)
        Me.FrameMemberDetails.Controls.Add(Me.TxtDefinedFld1)
        Me.FrameMemberDetails.Controls.Add(Me.CmbFld2)
        Me.FrameMemberDetails.Controls.Add(Me.CmbFld1)
        Me.FrameMemberDetails.Controls.Add(Me.TxtDefinedList2)
        Me.FrameMemberDetails.Controls.Add(Me.TxtDefinedList3)
        Me.FrameMemberDetails.Controls.Add(Me.CmbFld3)
        Me.FrameMemberDetails.Controls.Add(Me.CmbDefine2)
        Me.FrameMemberDetails.Controls.Add(Me.CmbDefine3)
        Me.FrameMemberDetails.Controls.Add(Me.CmbDefine1)
        Me.FrameMemberDetails.Controls.Add(Me.Label4)
        Me.FrameMemberDetails.Controls.Add(Me.LblFld3)
        Me.FrameMemberDetails.Controls.Add(Me.LblFld2)
        Me.FrameMemberDetails.Controls.Add(Me.LblFld1)
        Me.FrameMemberDetails.Controls.Add(Me.LblList3)
        Me.FrameMemberDetails.Controls.Add(Me.LblList2)
        Me.FrameMemberDetails.Controls.Add(Me.LblList1)
        Me.FrameMemberDetails.Controls.Add(Me.LblMember)
        Me.FrameMemberDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMemberDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMemberDetails.Location = New System.Drawing.Point(35, 122)
        Me.FrameMemberDetails.Name = "FrameMemberDetails"
        Me.FrameMemberDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMemberDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMemberDetails.Size = New System.Drawing.Size(742, 363)
        Me.FrameMemberDetails.TabIndex = 7
        Me.FrameMemberDetails.TabStop = False
        Me.FrameMemberDetails.Text = "Member Settings"
        '
        'TxtDefinedFld3
        '
        Me.TxtDefinedFld3.AcceptsReturn = True
        Me.TxtDefinedFld3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefinedFld3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinedFld3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefinedFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefinedFld3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefinedFld3.Location = New System.Drawing.Point(87, 267)
        Me.TxtDefinedFld3.MaxLength = 0
        Me.TxtDefinedFld3.Name = "TxtDefinedFld3"
        Me.TxtDefinedFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefinedFld3.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefinedFld3.TabIndex = 28
        '
        'CmbMemID
        '
        Me.CmbMemID.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMemID.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMemID.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMemID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMemID.Location = New System.Drawing.Point(289, 312)
        Me.CmbMemID.Name = "CmbMemID"
        Me.CmbMemID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMemID.Size = New System.Drawing.Size(161, 22)
        Me.CmbMemID.Sorted = True
        Me.CmbMemID.TabIndex = 18
        Me.CmbMemID.Text = "Combo1"
        '
        'TxtDefinedFld2
        '
        Me.TxtDefinedFld2.AcceptsReturn = True
        Me.TxtDefinedFld2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefinedFld2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinedFld2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefinedFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefinedFld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefinedFld2.Location = New System.Drawing.Point(87, 225)
        Me.TxtDefinedFld2.MaxLength = 0
        Me.TxtDefinedFld2.Name = "TxtDefinedFld2"
        Me.TxtDefinedFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefinedFld2.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefinedFld2.TabIndex = 17
        '
        'TxtDefinedFld1
        '
        Me.TxtDefinedFld1.AcceptsReturn = True
        Me.TxtDefinedFld1.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefinedFld1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinedFld1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefinedFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefinedFld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefinedFld1.Location = New System.Drawing.Point(87, 181)
        Me.TxtDefinedFld1.MaxLength = 0
        Me.TxtDefinedFld1.Name = "TxtDefinedFld1"
        Me.TxtDefinedFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefinedFld1.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefinedFld1.TabIndex = 16
        '
        'CmbFld2
        '
        Me.CmbFld2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFld2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFld2.Location = New System.Drawing.Point(289, 225)
        Me.CmbFld2.Name = "CmbFld2"
        Me.CmbFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFld2.Size = New System.Drawing.Size(161, 22)
        Me.CmbFld2.Sorted = True
        Me.CmbFld2.TabIndex = 15
        Me.CmbFld2.Text = "Combo1"
        '
        'CmbFld1
        '
        Me.CmbFld1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFld1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFld1.Location = New System.Drawing.Point(289, 185)
        Me.CmbFld1.Name = "CmbFld1"
        Me.CmbFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFld1.Size = New System.Drawing.Size(161, 22)
        Me.CmbFld1.Sorted = True
        Me.CmbFld1.TabIndex = 14
        Me.CmbFld1.Text = "Combo1"
        '
        'TxtDefinedList2
        '
        Me.TxtDefinedList2.AcceptsReturn = True
        Me.TxtDefinedList2.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefinedList2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinedList2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefinedList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefinedList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefinedList2.Location = New System.Drawing.Point(87, 92)
        Me.TxtDefinedList2.MaxLength = 0
        Me.TxtDefinedList2.Name = "TxtDefinedList2"
        Me.TxtDefinedList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefinedList2.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefinedList2.TabIndex = 13
        '
        'TxtDefinedList3
        '
        Me.TxtDefinedList3.AcceptsReturn = True
        Me.TxtDefinedList3.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDefinedList3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinedList3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDefinedList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDefinedList3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDefinedList3.Location = New System.Drawing.Point(87, 133)
        Me.TxtDefinedList3.MaxLength = 0
        Me.TxtDefinedList3.Name = "TxtDefinedList3"
        Me.TxtDefinedList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDefinedList3.Size = New System.Drawing.Size(161, 22)
        Me.TxtDefinedList3.TabIndex = 12
        '
        'CmbFld3
        '
        Me.CmbFld3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFld3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFld3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFld3.Location = New System.Drawing.Point(289, 267)
        Me.CmbFld3.Name = "CmbFld3"
        Me.CmbFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFld3.Size = New System.Drawing.Size(161, 22)
        Me.CmbFld3.Sorted = True
        Me.CmbFld3.TabIndex = 11
        Me.CmbFld3.Text = "Combo1"
        '
        'CmbDefine2
        '
        Me.CmbDefine2.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefine2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefine2.Location = New System.Drawing.Point(289, 92)
        Me.CmbDefine2.Name = "CmbDefine2"
        Me.CmbDefine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefine2.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefine2.TabIndex = 10
        Me.CmbDefine2.Text = "Combo1"
        '
        'CmbDefine3
        '
        Me.CmbDefine3.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefine3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefine3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefine3.Location = New System.Drawing.Point(289, 133)
        Me.CmbDefine3.Name = "CmbDefine3"
        Me.CmbDefine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefine3.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefine3.TabIndex = 9
        Me.CmbDefine3.Text = "Combo1"
        '
        'CmbDefine1
        '
        Me.CmbDefine1.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDefine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDefine1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDefine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDefine1.Location = New System.Drawing.Point(289, 53)
        Me.CmbDefine1.Name = "CmbDefine1"
        Me.CmbDefine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDefine1.Size = New System.Drawing.Size(161, 22)
        Me.CmbDefine1.TabIndex = 8
        Me.CmbDefine1.Text = "Combo1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(87, 319)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(116, 19)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Member ID"
        '
        'LblFld3
        '
        Me.LblFld3.BackColor = System.Drawing.SystemColors.Control
        Me.LblFld3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFld3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFld3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFld3.Location = New System.Drawing.Point(484, 268)
        Me.LblFld3.Name = "LblFld3"
        Me.LblFld3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFld3.Size = New System.Drawing.Size(170, 20)
        Me.LblFld3.TabIndex = 25
        Me.LblFld3.Text = "(Customer Custom Field)"
        '
        'LblFld2
        '
        Me.LblFld2.BackColor = System.Drawing.SystemColors.Control
        Me.LblFld2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFld2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFld2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFld2.Location = New System.Drawing.Point(484, 228)
        Me.LblFld2.Name = "LblFld2"
        Me.LblFld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFld2.Size = New System.Drawing.Size(170, 20)
        Me.LblFld2.TabIndex = 24
        Me.LblFld2.Text = "(Customer Custom Field)"
        '
        'LblFld1
        '
        Me.LblFld1.BackColor = System.Drawing.SystemColors.Control
        Me.LblFld1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFld1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFld1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFld1.Location = New System.Drawing.Point(484, 189)
        Me.LblFld1.Name = "LblFld1"
        Me.LblFld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFld1.Size = New System.Drawing.Size(170, 20)
        Me.LblFld1.TabIndex = 23
        Me.LblFld1.Text = "(Customer Custom Field)"
        '
        'LblList3
        '
        Me.LblList3.BackColor = System.Drawing.SystemColors.Control
        Me.LblList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList3.Location = New System.Drawing.Point(484, 135)
        Me.LblList3.Name = "LblList3"
        Me.LblList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList3.Size = New System.Drawing.Size(170, 20)
        Me.LblList3.TabIndex = 22
        Me.LblList3.Text = "(Customer Custom List)"
        '
        'LblList2
        '
        Me.LblList2.BackColor = System.Drawing.SystemColors.Control
        Me.LblList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList2.Location = New System.Drawing.Point(484, 96)
        Me.LblList2.Name = "LblList2"
        Me.LblList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList2.Size = New System.Drawing.Size(170, 20)
        Me.LblList2.TabIndex = 21
        Me.LblList2.Text = "(Customer Custom List)"
        '
        'LblList1
        '
        Me.LblList1.BackColor = System.Drawing.SystemColors.Control
        Me.LblList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblList1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblList1.Location = New System.Drawing.Point(484, 56)
        Me.LblList1.Name = "LblList1"
        Me.LblList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblList1.Size = New System.Drawing.Size(160, 20)
        Me.LblList1.TabIndex = 20
        Me.LblList1.Text = "(Customer Custom List)"
        '
        'LblMember
        '
        Me.LblMember.BackColor = System.Drawing.SystemColors.Control
        Me.LblMember.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMember.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMember.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMember.Location = New System.Drawing.Point(87, 56)
        Me.LblMember.Name = "LblMember"
        Me.LblMember.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMember.Size = New System.Drawing.Size(186, 28)
        Me.LblMember.TabIndex = 19
        Me.LblMember.Text = "Member Type"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmdExcluse)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(35, 26)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(337, 74)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Card Type"
        '
        'CmdExcluse
        '
        Me.CmdExcluse.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExcluse.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExcluse.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcluse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExcluse.Location = New System.Drawing.Point(192, 29)
        Me.CmdExcluse.Name = "CmdExcluse"
        Me.CmdExcluse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExcluse.Size = New System.Drawing.Size(81, 25)
        Me.CmdExcluse.TabIndex = 29
        Me.CmdExcluse.Text = "Exclude"
        Me.CmdExcluse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(39, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(117, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Customers"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CmdOkay)
        Me.Frame2.Controls.Add(Me.Cancel)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(61, 578)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(809, 72)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'CmdOkay
        '
        Me.CmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOkay.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOkay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOkay.Location = New System.Drawing.Point(629, 26)
        Me.CmdOkay.Name = "CmdOkay"
        Me.CmdOkay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOkay.Size = New System.Drawing.Size(81, 34)
        Me.CmdOkay.TabIndex = 2
        Me.CmdOkay.Text = "&OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(80, 23)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(81, 34)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "C&ancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'LinkedItems
        '
        Me.AcceptButton = Me.CmdOkay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(919, 679)
        Me.Controls.Add(Me.FrameItems)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LinkedItems"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Linked Items"
        Me.FrameItems.ResumeLayout(False)
        Me.FrameItemDetails.ResumeLayout(False)
        Me.FrameItemDetails.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.FrameMemberDetails.ResumeLayout(False)
        Me.FrameMemberDetails.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
