<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterTickBoxes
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
    Public WithEvents ChkNewPage As System.Windows.Forms.CheckBox
    Public WithEvents LstGroup As System.Windows.Forms.CheckedListBox
    Public WithEvents CmdNone As System.Windows.Forms.Button
    Public WithEvents CmdAll As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LblSel As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents LblHeading As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
                Me.components = New System.ComponentModel.Container
                Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterTickBoxes))
                Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
                Me.Frame2 = New System.Windows.Forms.GroupBox
                Me.Command1 = New System.Windows.Forms.Button
                Me.Exit_Renamed = New System.Windows.Forms.Button
                Me.Frame1 = New System.Windows.Forms.GroupBox
                Me.ChkNewPage = New System.Windows.Forms.CheckBox
                Me.LstGroup = New System.Windows.Forms.CheckedListBox
                Me.Frame3 = New System.Windows.Forms.GroupBox
                Me.CmdNone = New System.Windows.Forms.Button
                Me.CmdAll = New System.Windows.Forms.Button
                Me.Label1 = New System.Windows.Forms.Label
                Me.LblSel = New System.Windows.Forms.Label
                Me.LblHeading = New System.Windows.Forms.Label
                Me.Frame2.SuspendLayout()
                Me.Frame1.SuspendLayout()
                Me.Frame3.SuspendLayout()
                Me.SuspendLayout()
                '
                'Frame2
                '
                Me.Frame2.BackColor = System.Drawing.SystemColors.Control
                Me.Frame2.Controls.Add(Me.Command1)
                Me.Frame2.Controls.Add(Me.Exit_Renamed)
                Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame2.Location = New System.Drawing.Point(45, 354)
                Me.Frame2.Name = "Frame2"
                Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
                Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Frame2.Size = New System.Drawing.Size(439, 72)
                Me.Frame2.TabIndex = 6
                Me.Frame2.TabStop = False
                '
                'Command1
                '
                Me.Command1.BackColor = System.Drawing.SystemColors.Control
                Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
                Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Command1.Location = New System.Drawing.Point(45, 27)
                Me.Command1.Name = "Command1"
                Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Command1.Size = New System.Drawing.Size(89, 28)
                Me.Command1.TabIndex = 7
                Me.Command1.Text = "Cancel"
                Me.Command1.UseVisualStyleBackColor = False
                '
                'Exit_Renamed
                '
                Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
                Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
                Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Exit_Renamed.Location = New System.Drawing.Point(274, 26)
                Me.Exit_Renamed.Name = "Exit_Renamed"
                Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
                Me.Exit_Renamed.TabIndex = 2
                Me.Exit_Renamed.Text = "&OK"
                Me.Exit_Renamed.UseVisualStyleBackColor = False
                '
                'Frame1
                '
                Me.Frame1.BackColor = System.Drawing.SystemColors.Control
                Me.Frame1.Controls.Add(Me.ChkNewPage)
                Me.Frame1.Controls.Add(Me.LstGroup)
                Me.Frame1.Controls.Add(Me.Frame3)
                Me.Frame1.Controls.Add(Me.Label1)
                Me.Frame1.Controls.Add(Me.LblSel)
                Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame1.Location = New System.Drawing.Point(45, 62)
                Me.Frame1.Name = "Frame1"
                Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
                Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Frame1.Size = New System.Drawing.Size(439, 275)
                Me.Frame1.TabIndex = 0
                Me.Frame1.TabStop = False
                '
                'ChkNewPage
                '
                Me.ChkNewPage.BackColor = System.Drawing.SystemColors.Control
                Me.ChkNewPage.Cursor = System.Windows.Forms.Cursors.Default
                Me.ChkNewPage.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.ChkNewPage.ForeColor = System.Drawing.SystemColors.ControlText
                Me.ChkNewPage.Location = New System.Drawing.Point(310, 159)
                Me.ChkNewPage.Name = "ChkNewPage"
                Me.ChkNewPage.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.ChkNewPage.Size = New System.Drawing.Size(108, 28)
                Me.ChkNewPage.TabIndex = 9
                Me.ChkNewPage.Text = "New pages"
                Me.ChkNewPage.UseVisualStyleBackColor = False
                '
                'LstGroup
                '
                Me.LstGroup.BackColor = System.Drawing.SystemColors.Window
                Me.LstGroup.CheckOnClick = True
                Me.LstGroup.Cursor = System.Windows.Forms.Cursors.Default
                Me.LstGroup.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.LstGroup.ForeColor = System.Drawing.SystemColors.WindowText
                Me.LstGroup.Location = New System.Drawing.Point(36, 27)
                Me.LstGroup.Name = "LstGroup"
                Me.LstGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.LstGroup.Size = New System.Drawing.Size(231, 180)
                Me.LstGroup.Sorted = True
                Me.LstGroup.TabIndex = 5
                '
                'Frame3
                '
                Me.Frame3.BackColor = System.Drawing.SystemColors.Control
                Me.Frame3.Controls.Add(Me.CmdNone)
                Me.Frame3.Controls.Add(Me.CmdAll)
                Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame3.Location = New System.Drawing.Point(301, 23)
                Me.Frame3.Name = "Frame3"
                Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
                Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Frame3.Size = New System.Drawing.Size(108, 116)
                Me.Frame3.TabIndex = 1
                Me.Frame3.TabStop = False
                '
                'CmdNone
                '
                Me.CmdNone.BackColor = System.Drawing.SystemColors.Control
                Me.CmdNone.Cursor = System.Windows.Forms.Cursors.Default
                Me.CmdNone.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.CmdNone.ForeColor = System.Drawing.SystemColors.ControlText
                Me.CmdNone.Location = New System.Drawing.Point(27, 71)
                Me.CmdNone.Name = "CmdNone"
                Me.CmdNone.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.CmdNone.Size = New System.Drawing.Size(55, 28)
                Me.CmdNone.TabIndex = 4
                Me.CmdNone.Text = "None"
                Me.CmdNone.UseVisualStyleBackColor = False
                '
                'CmdAll
                '
                Me.CmdAll.BackColor = System.Drawing.SystemColors.Control
                Me.CmdAll.Cursor = System.Windows.Forms.Cursors.Default
                Me.CmdAll.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.CmdAll.ForeColor = System.Drawing.SystemColors.ControlText
                Me.CmdAll.Location = New System.Drawing.Point(27, 27)
                Me.CmdAll.Name = "CmdAll"
                Me.CmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.CmdAll.Size = New System.Drawing.Size(55, 28)
                Me.CmdAll.TabIndex = 3
                Me.CmdAll.Text = "All"
                Me.CmdAll.UseVisualStyleBackColor = False
                '
                'Label1
                '
                Me.Label1.BackColor = System.Drawing.SystemColors.Control
                Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
                Me.Label1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Label1.Location = New System.Drawing.Point(53, 248)
                Me.Label1.Name = "Label1"
                Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.Label1.Size = New System.Drawing.Size(214, 19)
                Me.Label1.TabIndex = 11
                Me.Label1.Text = "Use Shift-click to select a group"
                '
                'LblSel
                '
                Me.LblSel.BackColor = System.Drawing.SystemColors.Control
                Me.LblSel.Cursor = System.Windows.Forms.Cursors.Default
                Me.LblSel.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.LblSel.ForeColor = System.Drawing.SystemColors.ControlText
                Me.LblSel.Location = New System.Drawing.Point(283, 204)
                Me.LblSel.Name = "LblSel"
                Me.LblSel.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.LblSel.Size = New System.Drawing.Size(125, 28)
                Me.LblSel.TabIndex = 10
                Me.LblSel.Text = "selected"
                Me.LblSel.TextAlign = System.Drawing.ContentAlignment.TopRight
                '
                'LblHeading
                '
                Me.LblHeading.BackColor = System.Drawing.SystemColors.Control
                Me.LblHeading.Cursor = System.Windows.Forms.Cursors.Default
                Me.LblHeading.Font = New System.Drawing.Font("Verdana", 9.51!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.LblHeading.ForeColor = System.Drawing.Color.Blue
                Me.LblHeading.Location = New System.Drawing.Point(37, 27)
                Me.LblHeading.Name = "LblHeading"
                Me.LblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.LblHeading.Size = New System.Drawing.Size(461, 19)
                Me.LblHeading.TabIndex = 8
                Me.LblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                '
                'FilterTickBoxes
                '
                Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
                Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
                Me.BackColor = System.Drawing.SystemColors.Control
                Me.CancelButton = Me.Command1
                Me.ClientSize = New System.Drawing.Size(529, 454)
                Me.Controls.Add(Me.Frame2)
                Me.Controls.Add(Me.Frame1)
                Me.Controls.Add(Me.LblHeading)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
                Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
                Me.Location = New System.Drawing.Point(3, 32)
                Me.MaximizeBox = False
                Me.MinimizeBox = False
                Me.Name = "FilterTickBoxes"
                Me.RightToLeft = System.Windows.Forms.RightToLeft.No
                Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                Me.Text = "Selection Options"
                Me.Frame2.ResumeLayout(False)
                Me.Frame1.ResumeLayout(False)
                Me.Frame3.ResumeLayout(False)
                Me.ResumeLayout(False)

        End Sub
#End Region 
End Class
