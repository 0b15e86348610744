<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterMCH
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
	Public WithEvents CmdNone As System.Windows.Forms.Button
    Public WithEvents CmdAll As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents ChkNewPage As System.Windows.Forms.CheckBox
    Public WithEvents MemberList As System.Windows.Forms.CheckedListBox
    Public WithEvents LblSel As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents ItemList As System.Windows.Forms.CheckedListBox
    Public WithEvents ItemSel As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterMCH))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.CmdNone = New System.Windows.Forms.Button
        Me.CmdAll = New System.Windows.Forms.Button
        Me.ChkNewPage = New System.Windows.Forms.CheckBox
        Me.MemberList = New System.Windows.Forms.CheckedListBox
        Me.LblSel = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.ItemList = New System.Windows.Forms.CheckedListBox
        Me.ItemSel = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.ChkNewPage)
        Me.Frame1.Controls.Add(Me.MemberList)
        Me.Frame1.Controls.Add(Me.LblSel)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(48, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(353, 329)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Member Groups"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CmdNone)
        Me.Frame4.Controls.Add(Me.CmdAll)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(248, 24)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(81, 105)
        Me.Frame4.TabIndex = 8
        Me.Frame4.TabStop = False
        '
        'CmdNone
        '
        Me.CmdNone.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNone.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNone.Location = New System.Drawing.Point(16, 64)
        Me.CmdNone.Name = "CmdNone"
        Me.CmdNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNone.Size = New System.Drawing.Size(49, 25)
        Me.CmdNone.TabIndex = 10
        Me.CmdNone.Text = "None"
        Me.CmdNone.UseVisualStyleBackColor = False
        '
        'CmdAll
        '
        Me.CmdAll.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll.Location = New System.Drawing.Point(16, 24)
        Me.CmdAll.Name = "CmdAll"
        Me.CmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll.Size = New System.Drawing.Size(49, 25)
        Me.CmdAll.TabIndex = 9
        Me.CmdAll.Text = "All"
        Me.CmdAll.UseVisualStyleBackColor = False
        '
        'ChkNewPage
        '
        Me.ChkNewPage.BackColor = System.Drawing.SystemColors.Control
        Me.ChkNewPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNewPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNewPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkNewPage.Location = New System.Drawing.Point(248, 156)
        Me.ChkNewPage.Name = "ChkNewPage"
        Me.ChkNewPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNewPage.Size = New System.Drawing.Size(102, 25)
        Me.ChkNewPage.TabIndex = 7
        Me.ChkNewPage.Text = "New pages"
        Me.ChkNewPage.UseVisualStyleBackColor = False
        '
        'MemberList
        '
        Me.MemberList.BackColor = System.Drawing.SystemColors.Window
        Me.MemberList.CheckOnClick = True
        Me.MemberList.Cursor = System.Windows.Forms.Cursors.Default
        Me.MemberList.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemberList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MemberList.Location = New System.Drawing.Point(32, 32)
        Me.MemberList.Name = "MemberList"
        Me.MemberList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MemberList.Size = New System.Drawing.Size(200, 242)
        Me.MemberList.Sorted = True
        Me.MemberList.TabIndex = 6
        '
        'LblSel
        '
        Me.LblSel.BackColor = System.Drawing.SystemColors.Control
        Me.LblSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSel.Location = New System.Drawing.Point(235, 296)
        Me.LblSel.Name = "LblSel"
        Me.LblSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSel.Size = New System.Drawing.Size(94, 25)
        Me.LblSel.TabIndex = 11
        Me.LblSel.Text = "selected"
        Me.LblSel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Frame5)
        Me.Frame7.Controls.Add(Me.ItemList)
        Me.Frame7.Controls.Add(Me.ItemSel)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(440, 16)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(353, 329)
        Me.Frame7.TabIndex = 3
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Items to Report"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Command3)
        Me.Frame5.Controls.Add(Me.Command2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(248, 24)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(81, 105)
        Me.Frame5.TabIndex = 12
        Me.Frame5.TabStop = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(16, 24)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(49, 25)
        Me.Command3.TabIndex = 14
        Me.Command3.Text = "All"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(16, 64)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(49, 25)
        Me.Command2.TabIndex = 13
        Me.Command2.Text = "None"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'ItemList
        '
        Me.ItemList.BackColor = System.Drawing.SystemColors.Window
        Me.ItemList.CheckOnClick = True
        Me.ItemList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItemList.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ItemList.Location = New System.Drawing.Point(32, 32)
        Me.ItemList.Name = "ItemList"
        Me.ItemList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ItemList.Size = New System.Drawing.Size(200, 242)
        Me.ItemList.Sorted = True
        Me.ItemList.TabIndex = 4
        '
        'ItemSel
        '
        Me.ItemSel.BackColor = System.Drawing.SystemColors.Control
        Me.ItemSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItemSel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ItemSel.Location = New System.Drawing.Point(241, 296)
        Me.ItemSel.Name = "ItemSel"
        Me.ItemSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ItemSel.Size = New System.Drawing.Size(88, 25)
        Me.ItemSel.TabIndex = 15
        Me.ItemSel.Text = "selected"
        Me.ItemSel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(48, 360)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(745, 65)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(592, 24)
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
        Me.Command1.Location = New System.Drawing.Point(64, 24)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(80, 25)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'FilterMCH
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(841, 455)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterMCH"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Options"
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
