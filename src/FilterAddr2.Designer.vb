<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterAddr2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterAddr2))
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkLstName = New System.Windows.Forms.CheckBox()
        Me.ChkList2 = New System.Windows.Forms.CheckBox()
        Me.ChkList3 = New System.Windows.Forms.CheckBox()
        Me.ChkFstName = New System.Windows.Forms.CheckBox()
        Me.ChkList1 = New System.Windows.Forms.CheckBox()
        Me.ChkEmail = New System.Windows.Forms.CheckBox()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(41, 348)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(384, 65)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(32, 24)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(80, 25)
        Me.Command1.TabIndex = 3
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(248, 24)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
        Me.Exit_Renamed.TabIndex = 2
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkLstName)
        Me.Frame1.Controls.Add(Me.ChkList2)
        Me.Frame1.Controls.Add(Me.ChkList3)
        Me.Frame1.Controls.Add(Me.ChkFstName)
        Me.Frame1.Controls.Add(Me.ChkList1)
        Me.Frame1.Controls.Add(Me.ChkEmail)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(41, 29)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(384, 299)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Column Selection"
        '
        'ChkLstName
        '
        Me.ChkLstName.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLstName.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkLstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLstName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLstName.Location = New System.Drawing.Point(104, 66)
        Me.ChkLstName.Name = "ChkLstName"
        Me.ChkLstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkLstName.Size = New System.Drawing.Size(153, 26)
        Me.ChkLstName.TabIndex = 11
        Me.ChkLstName.Text = "Last Name"
        Me.ChkLstName.UseVisualStyleBackColor = False
        '
        'ChkList2
        '
        Me.ChkList2.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList2.Location = New System.Drawing.Point(104, 161)
        Me.ChkList2.Name = "ChkList2"
        Me.ChkList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList2.Size = New System.Drawing.Size(241, 26)
        Me.ChkList2.TabIndex = 10
        Me.ChkList2.Text = "Custom List2"
        Me.ChkList2.UseVisualStyleBackColor = False
        '
        'ChkList3
        '
        Me.ChkList3.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList3.Location = New System.Drawing.Point(104, 192)
        Me.ChkList3.Name = "ChkList3"
        Me.ChkList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList3.Size = New System.Drawing.Size(257, 26)
        Me.ChkList3.TabIndex = 7
        Me.ChkList3.Text = "Custom List 3"
        Me.ChkList3.UseVisualStyleBackColor = False
        '
        'ChkFstName
        '
        Me.ChkFstName.BackColor = System.Drawing.SystemColors.Control
        Me.ChkFstName.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFstName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFstName.Location = New System.Drawing.Point(104, 34)
        Me.ChkFstName.Name = "ChkFstName"
        Me.ChkFstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFstName.Size = New System.Drawing.Size(153, 26)
        Me.ChkFstName.TabIndex = 6
        Me.ChkFstName.Text = "First Name"
        Me.ChkFstName.UseVisualStyleBackColor = False
        '
        'ChkList1
        '
        Me.ChkList1.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList1.Location = New System.Drawing.Point(104, 128)
        Me.ChkList1.Name = "ChkList1"
        Me.ChkList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList1.Size = New System.Drawing.Size(241, 26)
        Me.ChkList1.TabIndex = 5
        Me.ChkList1.Text = "Custom List1"
        Me.ChkList1.UseVisualStyleBackColor = False
        '
        'ChkEmail
        '
        Me.ChkEmail.BackColor = System.Drawing.SystemColors.Control
        Me.ChkEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkEmail.Location = New System.Drawing.Point(104, 98)
        Me.ChkEmail.Name = "ChkEmail"
        Me.ChkEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkEmail.Size = New System.Drawing.Size(217, 26)
        Me.ChkEmail.TabIndex = 4
        Me.ChkEmail.Text = "Email address"
        Me.ChkEmail.UseVisualStyleBackColor = False
        '
        'FilterAddr2
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(467, 444)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterAddr2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Column selection"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkLstName As System.Windows.Forms.CheckBox
    Public WithEvents ChkList2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkList3 As System.Windows.Forms.CheckBox
    Public WithEvents ChkFstName As System.Windows.Forms.CheckBox
    Public WithEvents ChkList1 As System.Windows.Forms.CheckBox
    Public WithEvents ChkEmail As System.Windows.Forms.CheckBox
End Class
