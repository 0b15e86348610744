<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterSeq
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents LblHeading As System.Windows.Forms.Label
    Public WithEvents LstSeq As System.Windows.Forms.ListBox
    Public WithEvents CmdUp As System.Windows.Forms.Button
    Public WithEvents CmdDown As System.Windows.Forms.Button
    Public WithEvents ChkUseSeq As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOkay As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.LblHeading = New System.Windows.Forms.Label()
        Me.LstSeq = New System.Windows.Forms.ListBox()
        Me.CmdUp = New System.Windows.Forms.Button()
        Me.CmdDown = New System.Windows.Forms.Button()
        Me.ChkUseSeq = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.LblHeading)
        Me.Frame1.Controls.Add(Me.LstSeq)
        Me.Frame1.Controls.Add(Me.CmdUp)
        Me.Frame1.Controls.Add(Me.CmdDown)
        Me.Frame1.Controls.Add(Me.ChkUseSeq)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(24, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(409, 289)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Member print sequence"
        '
        'LblHeading
        '
        Me.LblHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblHeading.Location = New System.Drawing.Point(16, 24)
        Me.LblHeading.Name = "LblHeading"
        Me.LblHeading.Size = New System.Drawing.Size(250, 18)
        Me.LblHeading.TabIndex = 1
        '
        'LstSeq
        '
        Me.LstSeq.IntegralHeight = False
        Me.LstSeq.Location = New System.Drawing.Point(16, 46)
        Me.LstSeq.Name = "LstSeq"
        Me.LstSeq.Size = New System.Drawing.Size(250, 200)
        Me.LstSeq.TabIndex = 2
        '
        'CmdUp
        '
        Me.CmdUp.Location = New System.Drawing.Point(288, 90)
        Me.CmdUp.Name = "CmdUp"
        Me.CmdUp.Size = New System.Drawing.Size(100, 30)
        Me.CmdUp.TabIndex = 3
        Me.CmdUp.Text = "Move &Up"
        '
        'CmdDown
        '
        Me.CmdDown.Location = New System.Drawing.Point(288, 130)
        Me.CmdDown.Name = "CmdDown"
        Me.CmdDown.Size = New System.Drawing.Size(100, 30)
        Me.CmdDown.TabIndex = 4
        Me.CmdDown.Text = "Move &Down"
        '
        'ChkUseSeq
        '
        Me.ChkUseSeq.Location = New System.Drawing.Point(16, 256)
        Me.ChkUseSeq.Name = "ChkUseSeq"
        Me.ChkUseSeq.Size = New System.Drawing.Size(372, 20)
        Me.ChkUseSeq.TabIndex = 5
        Me.ChkUseSeq.Text = "Print members in this sequence"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Cancel)
        Me.Frame2.Controls.Add(Me.CmdOkay)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(24, 316)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(409, 65)
        Me.Frame2.TabIndex = 6
        Me.Frame2.TabStop = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(56, 20)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(74, 30)
        Me.Cancel.TabIndex = 8
        Me.Cancel.Text = "C&ancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'CmdOkay
        '
        Me.CmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOkay.Location = New System.Drawing.Point(272, 20)
        Me.CmdOkay.Name = "CmdOkay"
        Me.CmdOkay.Size = New System.Drawing.Size(74, 30)
        Me.CmdOkay.TabIndex = 7
        Me.CmdOkay.Text = "&OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'FilterSeq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(457, 398)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterSeq"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Print Sequence"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
