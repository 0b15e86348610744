<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeLists
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkZeroBal = New System.Windows.Forms.CheckBox()
        Me.Opt3 = New System.Windows.Forms.RadioButton()
        Me.Opt1 = New System.Windows.Forms.RadioButton()
        Me.Opt2 = New System.Windows.Forms.RadioButton()
        Me.CmbTo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbFrom = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(38, 275)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(592, 72)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(400, 27)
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
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(71, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkZeroBal)
        Me.Frame1.Controls.Add(Me.Opt3)
        Me.Frame1.Controls.Add(Me.Opt1)
        Me.Frame1.Controls.Add(Me.Opt2)
        Me.Frame1.Controls.Add(Me.CmbTo)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.CmbFrom)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(38, 26)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(592, 231)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Change a Custom List"
        '
        'ChkZeroBal
        '
        Me.ChkZeroBal.BackColor = System.Drawing.SystemColors.Control
        Me.ChkZeroBal.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkZeroBal.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkZeroBal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkZeroBal.Location = New System.Drawing.Point(83, 186)
        Me.ChkZeroBal.Name = "ChkZeroBal"
        Me.ChkZeroBal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkZeroBal.Size = New System.Drawing.Size(229, 19)
        Me.ChkZeroBal.TabIndex = 30
        Me.ChkZeroBal.Text = "Select Members with Zero Balance"
        Me.ChkZeroBal.UseVisualStyleBackColor = False
        '
        'Opt3
        '
        Me.Opt3.BackColor = System.Drawing.SystemColors.Control
        Me.Opt3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt3.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Opt3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt3.Location = New System.Drawing.Point(414, 34)
        Me.Opt3.Name = "Opt3"
        Me.Opt3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt3.Size = New System.Drawing.Size(166, 19)
        Me.Opt3.TabIndex = 29
        Me.Opt3.TabStop = True
        Me.Opt3.Text = "Use Custom List 3"
        Me.Opt3.UseVisualStyleBackColor = False
        '
        'Opt1
        '
        Me.Opt1.BackColor = System.Drawing.SystemColors.Control
        Me.Opt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Opt1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt1.Location = New System.Drawing.Point(48, 34)
        Me.Opt1.Name = "Opt1"
        Me.Opt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt1.Size = New System.Drawing.Size(174, 19)
        Me.Opt1.TabIndex = 28
        Me.Opt1.TabStop = True
        Me.Opt1.Text = "Use Custom List 1"
        Me.Opt1.UseVisualStyleBackColor = False
        '
        'Opt2
        '
        Me.Opt2.BackColor = System.Drawing.SystemColors.Control
        Me.Opt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Opt2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Opt2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt2.Location = New System.Drawing.Point(228, 34)
        Me.Opt2.Name = "Opt2"
        Me.Opt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Opt2.Size = New System.Drawing.Size(180, 19)
        Me.Opt2.TabIndex = 27
        Me.Opt2.TabStop = True
        Me.Opt2.Text = "Use Custom List 2"
        Me.Opt2.UseVisualStyleBackColor = False
        '
        'CmbTo
        '
        Me.CmbTo.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTo.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTo.Location = New System.Drawing.Point(272, 136)
        Me.CmbTo.Name = "CmbTo"
        Me.CmbTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTo.Size = New System.Drawing.Size(231, 21)
        Me.CmbTo.Sorted = True
        Me.CmbTo.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(79, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(187, 19)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Select the New Setting"
        '
        'CmbFrom
        '
        Me.CmbFrom.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFrom.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFrom.Location = New System.Drawing.Point(272, 94)
        Me.CmbFrom.Name = "CmbFrom"
        Me.CmbFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFrom.Size = New System.Drawing.Size(231, 21)
        Me.CmbFrom.Sorted = True
        Me.CmbFrom.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(79, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(187, 19)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Select the Current Setting"
        '
        'ChangeLists
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeLists"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Custom Lists"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmbTo As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CmbFrom As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Opt3 As System.Windows.Forms.RadioButton
    Public WithEvents Opt1 As System.Windows.Forms.RadioButton
    Public WithEvents Opt2 As System.Windows.Forms.RadioButton
    Public WithEvents ChkZeroBal As System.Windows.Forms.CheckBox
End Class
