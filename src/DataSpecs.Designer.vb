<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataSpecs
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataSpecs))
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdHelp = New System.Windows.Forms.Button
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OptNone = New System.Windows.Forms.RadioButton
        Me.OptDelete = New System.Windows.Forms.RadioButton
        Me.OptChange = New System.Windows.Forms.RadioButton
        Me.OptAdd = New System.Windows.Forms.RadioButton
        Me.CmdUpdate = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdChange = New System.Windows.Forms.Button
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.DG = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmbTypes = New System.Windows.Forms.ComboBox
        Me.TxtValues = New System.Windows.Forms.TextBox
        Me.TxtFld = New System.Windows.Forms.TextBox
        Me.Frame5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CmdCancel)
        Me.Frame5.Controls.Add(Me.CmdHelp)
        Me.Frame5.Controls.Add(Me.Exit_Renamed)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(63, 422)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(687, 81)
        Me.Frame5.TabIndex = 1
        Me.Frame5.TabStop = False
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(40, 29)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(89, 34)
        Me.CmdCancel.TabIndex = 15
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'CmdHelp
        '
        Me.CmdHelp.Location = New System.Drawing.Point(299, 29)
        Me.CmdHelp.Name = "CmdHelp"
        Me.CmdHelp.Size = New System.Drawing.Size(89, 34)
        Me.CmdHelp.TabIndex = 14
        Me.CmdHelp.Text = "Help"
        Me.CmdHelp.UseVisualStyleBackColor = True
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(539, 26)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(81, 37)
        Me.Exit_Renamed.TabIndex = 12
        Me.Exit_Renamed.Text = "OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OptNone)
        Me.GroupBox1.Controls.Add(Me.OptDelete)
        Me.GroupBox1.Controls.Add(Me.OptChange)
        Me.GroupBox1.Controls.Add(Me.OptAdd)
        Me.GroupBox1.Controls.Add(Me.CmdUpdate)
        Me.GroupBox1.Controls.Add(Me.CmdDelete)
        Me.GroupBox1.Controls.Add(Me.CmdChange)
        Me.GroupBox1.Controls.Add(Me.CmdAdd)
        Me.GroupBox1.Controls.Add(Me.DG)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CmbTypes)
        Me.GroupBox1.Controls.Add(Me.TxtValues)
        Me.GroupBox1.Controls.Add(Me.TxtFld)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(63, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(687, 370)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data Dictionary"
        '
        'OptNone
        '
        Me.OptNone.AutoSize = True
        Me.OptNone.Location = New System.Drawing.Point(20, 34)
        Me.OptNone.Name = "OptNone"
        Me.OptNone.Size = New System.Drawing.Size(14, 13)
        Me.OptNone.TabIndex = 23
        Me.OptNone.TabStop = True
        Me.OptNone.UseVisualStyleBackColor = True
        '
        'OptDelete
        '
        Me.OptDelete.AutoSize = True
        Me.OptDelete.Location = New System.Drawing.Point(20, 193)
        Me.OptDelete.Name = "OptDelete"
        Me.OptDelete.Size = New System.Drawing.Size(14, 13)
        Me.OptDelete.TabIndex = 22
        Me.OptDelete.TabStop = True
        Me.OptDelete.UseVisualStyleBackColor = True
        '
        'OptChange
        '
        Me.OptChange.AutoSize = True
        Me.OptChange.Location = New System.Drawing.Point(20, 138)
        Me.OptChange.Name = "OptChange"
        Me.OptChange.Size = New System.Drawing.Size(14, 13)
        Me.OptChange.TabIndex = 21
        Me.OptChange.TabStop = True
        Me.OptChange.UseVisualStyleBackColor = True
        '
        'OptAdd
        '
        Me.OptAdd.AutoSize = True
        Me.OptAdd.Location = New System.Drawing.Point(20, 80)
        Me.OptAdd.Name = "OptAdd"
        Me.OptAdd.Size = New System.Drawing.Size(14, 13)
        Me.OptAdd.TabIndex = 20
        Me.OptAdd.TabStop = True
        Me.OptAdd.UseVisualStyleBackColor = True
        '
        'CmdUpdate
        '
        Me.CmdUpdate.Location = New System.Drawing.Point(559, 186)
        Me.CmdUpdate.Name = "CmdUpdate"
        Me.CmdUpdate.Size = New System.Drawing.Size(76, 37)
        Me.CmdUpdate.TabIndex = 19
        Me.CmdUpdate.Text = "Update"
        Me.CmdUpdate.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Location = New System.Drawing.Point(53, 181)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(76, 37)
        Me.CmdDelete.TabIndex = 18
        Me.CmdDelete.Text = "Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'CmdChange
        '
        Me.CmdChange.Location = New System.Drawing.Point(53, 126)
        Me.CmdChange.Name = "CmdChange"
        Me.CmdChange.Size = New System.Drawing.Size(76, 37)
        Me.CmdChange.TabIndex = 17
        Me.CmdChange.Text = "Change"
        Me.CmdChange.UseVisualStyleBackColor = True
        '
        'CmdAdd
        '
        Me.CmdAdd.Location = New System.Drawing.Point(53, 68)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(76, 37)
        Me.CmdAdd.TabIndex = 16
        Me.CmdAdd.Text = "Add"
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'DG
        '
        Me.DG.AllowUserToAddRows = False
        Me.DG.AllowUserToDeleteRows = False
        Me.DG.AllowUserToResizeColumns = False
        Me.DG.AllowUserToResizeRows = False
        Me.DG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DG.Location = New System.Drawing.Point(200, 20)
        Me.DG.Name = "DG"
        Me.DG.ReadOnly = True
        Me.DG.RowHeadersVisible = False
        Me.DG.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DG.Size = New System.Drawing.Size(304, 203)
        Me.DG.TabIndex = 15
        '
        'Column1
        '
        Me.Column1.HeaderText = "Data Field Name"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "Data Field Type"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "ID"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(440, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 307)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Accepted Values"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "New Name"
        '
        'CmbTypes
        '
        Me.CmbTypes.Enabled = False
        Me.CmbTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTypes.FormattingEnabled = True
        Me.CmbTypes.Location = New System.Drawing.Point(509, 262)
        Me.CmbTypes.Name = "CmbTypes"
        Me.CmbTypes.Size = New System.Drawing.Size(126, 24)
        Me.CmbTypes.TabIndex = 2
        '
        'TxtValues
        '
        Me.TxtValues.Enabled = False
        Me.TxtValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValues.Location = New System.Drawing.Point(200, 304)
        Me.TxtValues.Name = "TxtValues"
        Me.TxtValues.Size = New System.Drawing.Size(435, 22)
        Me.TxtValues.TabIndex = 4
        '
        'TxtFld
        '
        Me.TxtFld.Enabled = False
        Me.TxtFld.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFld.Location = New System.Drawing.Point(200, 262)
        Me.TxtFld.Name = "TxtFld"
        Me.TxtFld.Size = New System.Drawing.Size(198, 22)
        Me.TxtFld.TabIndex = 0
        '
        'DataSpecs
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(804, 539)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataSpecs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Dictionary"
        Me.Frame5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DG As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbTypes As System.Windows.Forms.ComboBox
    Friend WithEvents TxtValues As System.Windows.Forms.TextBox
    Friend WithEvents TxtFld As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdChange As System.Windows.Forms.Button
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents CmdUpdate As System.Windows.Forms.Button
    Friend WithEvents CmdHelp As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents OptNone As System.Windows.Forms.RadioButton
    Friend WithEvents OptDelete As System.Windows.Forms.RadioButton
    Friend WithEvents OptChange As System.Windows.Forms.RadioButton
    Friend WithEvents OptAdd As System.Windows.Forms.RadioButton
#End Region
End Class
