<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterAssoc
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

    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents OptPrimary As System.Windows.Forms.RadioButton
    Public WithEvents OptAssoc As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.OptPrimary = New System.Windows.Forms.RadioButton()
        Me.OptAssoc = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.OptPrimary)
        Me.Frame1.Controls.Add(Me.OptAssoc)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(24, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(336, 97)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Report format"
        '
        'OptPrimary
        '
        Me.OptPrimary.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPrimary.Location = New System.Drawing.Point(24, 28)
        Me.OptPrimary.Name = "OptPrimary"
        Me.OptPrimary.Size = New System.Drawing.Size(288, 23)
        Me.OptPrimary.TabIndex = 0
        Me.OptPrimary.TabStop = True
        Me.OptPrimary.Text = "Primary to Associate"
        '
        'OptAssoc
        '
        Me.OptAssoc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAssoc.Location = New System.Drawing.Point(24, 58)
        Me.OptAssoc.Name = "OptAssoc"
        Me.OptAssoc.Size = New System.Drawing.Size(288, 23)
        Me.OptAssoc.TabIndex = 1
        Me.OptAssoc.Text = "Associate to Primary"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Location = New System.Drawing.Point(24, 124)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(336, 65)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.Location = New System.Drawing.Point(32, 24)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(80, 25)
        Me.Command1.TabIndex = 3
        Me.Command1.Text = "Cancel"
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.Location = New System.Drawing.Point(224, 24)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
        Me.Exit_Renamed.TabIndex = 2
        Me.Exit_Renamed.Text = "&OK"
        '
        'FilterAssoc
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(384, 206)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterAssoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Associates Options"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
