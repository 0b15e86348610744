<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMBCards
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
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Card = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtBox1 = New System.Windows.Forms.Label()
        Me.TxtBox2 = New System.Windows.Forms.Label()
        Me.TxtBox4 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TxtBox3 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.TxtInput = New System.Windows.Forms.TextBox()
        Me.Frame2.SuspendLayout()
        Me.Card.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(23, 396)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(499, 72)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(53, 27)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 28)
        Me.Command1.TabIndex = 9
        Me.Command1.Text = "Cancel"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(345, 27)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(89, 28)
        Me.Exit_Renamed.TabIndex = 8
        Me.Exit_Renamed.Text = "&OK"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'Card
        '
        Me.Card.BackColor = System.Drawing.Color.Transparent
        Me.Card.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Card.Controls.Add(Me.GroupBox3)
        Me.Card.Controls.Add(Me.GroupBox1)
        Me.Card.Controls.Add(Me.TxtBox1)
        Me.Card.Controls.Add(Me.TxtBox2)
        Me.Card.Controls.Add(Me.TxtBox4)
        Me.Card.Controls.Add(Me.PictureBox2)
        Me.Card.Controls.Add(Me.TxtBox3)
        Me.Card.Controls.Add(Me.TxtName)
        Me.Card.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Card.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Card.Location = New System.Drawing.Point(117, 21)
        Me.Card.Name = "Card"
        Me.Card.Padding = New System.Windows.Forms.Padding(0)
        Me.Card.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Card.Size = New System.Drawing.Size(340, 208)
        Me.Card.TabIndex = 10
        Me.Card.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DimGray
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(17, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(232, 2)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.DimGray
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(17, 193)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(308, 2)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'TxtBox1
        '
        Me.TxtBox1.BackColor = System.Drawing.Color.Azure
        Me.TxtBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtBox1.Location = New System.Drawing.Point(33, 91)
        Me.TxtBox1.Name = "TxtBox1"
        Me.TxtBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBox1.Size = New System.Drawing.Size(185, 18)
        Me.TxtBox1.TabIndex = 16
        Me.TxtBox1.Text = "Type"
        '
        'TxtBox2
        '
        Me.TxtBox2.BackColor = System.Drawing.Color.Azure
        Me.TxtBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtBox2.Location = New System.Drawing.Point(33, 116)
        Me.TxtBox2.Name = "TxtBox2"
        Me.TxtBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBox2.Size = New System.Drawing.Size(216, 18)
        Me.TxtBox2.TabIndex = 15
        Me.TxtBox2.Text = "Phone"
        '
        'TxtBox4
        '
        Me.TxtBox4.BackColor = System.Drawing.Color.Azure
        Me.TxtBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtBox4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtBox4.Location = New System.Drawing.Point(33, 164)
        Me.TxtBox4.Name = "TxtBox4"
        Me.TxtBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBox4.Size = New System.Drawing.Size(260, 18)
        Me.TxtBox4.TabIndex = 14
        Me.TxtBox4.Text = "Org"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(260, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(65, 65)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'TxtBox3
        '
        Me.TxtBox3.BackColor = System.Drawing.Color.Azure
        Me.TxtBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtBox3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtBox3.Location = New System.Drawing.Point(33, 140)
        Me.TxtBox3.Name = "TxtBox3"
        Me.TxtBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBox3.Size = New System.Drawing.Size(185, 18)
        Me.TxtBox3.TabIndex = 5
        Me.TxtBox3.Text = "ID"
        '
        'TxtName
        '
        Me.TxtName.BackColor = System.Drawing.Color.LightGray
        Me.TxtName.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtName.Location = New System.Drawing.Point(33, 32)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtName.Size = New System.Drawing.Size(209, 31)
        Me.TxtName.TabIndex = 3
        Me.TxtName.Text = "X"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.BtnSave)
        Me.GroupBox2.Controls.Add(Me.BtnGenerate)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(23, 305)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(499, 72)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(318, 20)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(137, 37)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "Save It"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnGenerate
        '
        Me.BtnGenerate.Location = New System.Drawing.Point(50, 20)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(137, 37)
        Me.BtnGenerate.TabIndex = 6
        Me.BtnGenerate.Text = "Generate QR Code"
        Me.BtnGenerate.UseVisualStyleBackColor = True
        '
        'TxtInput
        '
        Me.TxtInput.Location = New System.Drawing.Point(167, 258)
        Me.TxtInput.Name = "TxtInput"
        Me.TxtInput.Size = New System.Drawing.Size(230, 20)
        Me.TxtInput.TabIndex = 12
        '
        'FormMBCards
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(555, 485)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtInput)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Card)
        Me.Controls.Add(Me.Frame2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMBCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Cards"
        Me.Frame2.ResumeLayout(False)
        Me.Card.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Card As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Public WithEvents TxtName As System.Windows.Forms.Label
    Public WithEvents TxtBox3 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtInput As System.Windows.Forms.TextBox
    Public WithEvents TxtBox4 As System.Windows.Forms.Label
    Public WithEvents TxtBox2 As System.Windows.Forms.Label
    Public WithEvents TxtBox1 As System.Windows.Forms.Label
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
