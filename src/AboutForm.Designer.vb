<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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

    Public WithEvents LblProgram As System.Windows.Forms.Label
    Public WithEvents LblVersion As System.Windows.Forms.Label
    Public WithEvents CmdOkay As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblProgram = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblProgram
        '
        Me.LblProgram.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProgram.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblProgram.Location = New System.Drawing.Point(24, 24)
        Me.LblProgram.Name = "LblProgram"
        Me.LblProgram.Size = New System.Drawing.Size(329, 26)
        Me.LblProgram.TabIndex = 0
        Me.LblProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblVersion
        '
        Me.LblVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.Location = New System.Drawing.Point(24, 60)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(329, 20)
        Me.LblVersion.TabIndex = 1
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdOkay
        '
        Me.CmdOkay.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkay.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CmdOkay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOkay.Location = New System.Drawing.Point(151, 96)
        Me.CmdOkay.Name = "CmdOkay"
        Me.CmdOkay.Size = New System.Drawing.Size(74, 30)
        Me.CmdOkay.TabIndex = 2
        Me.CmdOkay.Text = "&OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'AboutForm
        '
        Me.AcceptButton = Me.CmdOkay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CmdOkay
        Me.ClientSize = New System.Drawing.Size(377, 144)
        Me.Controls.Add(Me.LblProgram)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.CmdOkay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Membership Manager"
        Me.ResumeLayout(False)

    End Sub

End Class
