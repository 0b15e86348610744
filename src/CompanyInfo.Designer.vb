<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanyInfo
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

    Public WithEvents TxtCompany As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkPhone As System.Windows.Forms.CheckBox
    Public WithEvents ChkFax As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents CmdOkay As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkPhone = New System.Windows.Forms.CheckBox()
        Me.ChkFax = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.CmdOkay = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCompany.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(24, 16)
        Me.TxtCompany.Multiline = True
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.ReadOnly = True
        Me.TxtCompany.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCompany.Size = New System.Drawing.Size(409, 265)
        Me.TxtCompany.TabIndex = 0
        Me.TxtCompany.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkPhone)
        Me.Frame1.Controls.Add(Me.ChkFax)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(24, 292)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(409, 76)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Report headings"
        '
        'ChkPhone
        '
        Me.ChkPhone.Location = New System.Drawing.Point(24, 22)
        Me.ChkPhone.Name = "ChkPhone"
        Me.ChkPhone.Size = New System.Drawing.Size(360, 20)
        Me.ChkPhone.TabIndex = 2
        Me.ChkPhone.Text = "Print the company phone number"
        '
        'ChkFax
        '
        Me.ChkFax.Location = New System.Drawing.Point(24, 46)
        Me.ChkFax.Name = "ChkFax"
        Me.ChkFax.Size = New System.Drawing.Size(360, 20)
        Me.ChkFax.TabIndex = 3
        Me.ChkFax.Text = "Print the company fax number"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Cancel)
        Me.Frame2.Controls.Add(Me.CmdOkay)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(24, 376)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(409, 65)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(56, 20)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(74, 30)
        Me.Cancel.TabIndex = 6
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
        Me.CmdOkay.TabIndex = 5
        Me.CmdOkay.Text = "&OK"
        Me.CmdOkay.UseVisualStyleBackColor = False
        '
        'CompanyInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(457, 456)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CompanyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Information"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
