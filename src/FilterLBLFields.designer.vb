<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterLBLFields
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkField3 = New System.Windows.Forms.CheckBox()
        Me.ChkField2 = New System.Windows.Forms.CheckBox()
        Me.ChkField1 = New System.Windows.Forms.CheckBox()
        Me.ChkName = New System.Windows.Forms.CheckBox()
        Me.ChkAddress = New System.Windows.Forms.CheckBox()
        Me.ChkList3 = New System.Windows.Forms.CheckBox()
        Me.ChkCardID = New System.Windows.Forms.CheckBox()
        Me.ChkList2 = New System.Windows.Forms.CheckBox()
        Me.ChkList1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSkip = New System.Windows.Forms.TextBox()
        Me.ChkSurnameFirst = New System.Windows.Forms.CheckBox()
        Me.ChkOnePage = New System.Windows.Forms.CheckBox()
        Me.ChkFontBold = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtText = New System.Windows.Forms.TextBox()
        Me.LblTxtHdg = New System.Windows.Forms.Label()
        Me.TxtHdg = New System.Windows.Forms.TextBox()
        Me.ChkText = New System.Windows.Forms.CheckBox()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(41, 385)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(536, 65)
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(387, 24)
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
        Me.Frame1.Controls.Add(Me.ChkField3)
        Me.Frame1.Controls.Add(Me.ChkField2)
        Me.Frame1.Controls.Add(Me.ChkField1)
        Me.Frame1.Controls.Add(Me.ChkName)
        Me.Frame1.Controls.Add(Me.ChkAddress)
        Me.Frame1.Controls.Add(Me.ChkList3)
        Me.Frame1.Controls.Add(Me.ChkCardID)
        Me.Frame1.Controls.Add(Me.ChkList2)
        Me.Frame1.Controls.Add(Me.ChkList1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(41, 22)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(536, 144)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Field Selection"
        '
        'ChkField3
        '
        Me.ChkField3.BackColor = System.Drawing.SystemColors.Control
        Me.ChkField3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkField3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkField3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkField3.Location = New System.Drawing.Point(367, 95)
        Me.ChkField3.Name = "ChkField3"
        Me.ChkField3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkField3.Size = New System.Drawing.Size(150, 26)
        Me.ChkField3.TabIndex = 33
        Me.ChkField3.Text = "Custom Field 3"
        Me.ChkField3.UseVisualStyleBackColor = False
        '
        'ChkField2
        '
        Me.ChkField2.BackColor = System.Drawing.SystemColors.Control
        Me.ChkField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkField2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkField2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkField2.Location = New System.Drawing.Point(367, 62)
        Me.ChkField2.Name = "ChkField2"
        Me.ChkField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkField2.Size = New System.Drawing.Size(150, 26)
        Me.ChkField2.TabIndex = 32
        Me.ChkField2.Text = "Custom Field 2"
        Me.ChkField2.UseVisualStyleBackColor = False
        '
        'ChkField1
        '
        Me.ChkField1.BackColor = System.Drawing.SystemColors.Control
        Me.ChkField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkField1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkField1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkField1.Location = New System.Drawing.Point(367, 32)
        Me.ChkField1.Name = "ChkField1"
        Me.ChkField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkField1.Size = New System.Drawing.Size(150, 26)
        Me.ChkField1.TabIndex = 31
        Me.ChkField1.Text = "Custom Field 1"
        Me.ChkField1.UseVisualStyleBackColor = False
        '
        'ChkName
        '
        Me.ChkName.BackColor = System.Drawing.SystemColors.Control
        Me.ChkName.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkName.Location = New System.Drawing.Point(49, 32)
        Me.ChkName.Name = "ChkName"
        Me.ChkName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkName.Size = New System.Drawing.Size(153, 26)
        Me.ChkName.TabIndex = 30
        Me.ChkName.Text = "Member's Name"
        Me.ChkName.UseVisualStyleBackColor = False
        '
        'ChkAddress
        '
        Me.ChkAddress.BackColor = System.Drawing.SystemColors.Control
        Me.ChkAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkAddress.Location = New System.Drawing.Point(49, 63)
        Me.ChkAddress.Name = "ChkAddress"
        Me.ChkAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkAddress.Size = New System.Drawing.Size(153, 26)
        Me.ChkAddress.TabIndex = 11
        Me.ChkAddress.Text = "Address"
        Me.ChkAddress.UseVisualStyleBackColor = False
        '
        'ChkList3
        '
        Me.ChkList3.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList3.Location = New System.Drawing.Point(223, 95)
        Me.ChkList3.Name = "ChkList3"
        Me.ChkList3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList3.Size = New System.Drawing.Size(138, 26)
        Me.ChkList3.TabIndex = 10
        Me.ChkList3.Text = "Custom List 3"
        Me.ChkList3.UseVisualStyleBackColor = False
        '
        'ChkCardID
        '
        Me.ChkCardID.BackColor = System.Drawing.SystemColors.Control
        Me.ChkCardID.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCardID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCardID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCardID.Location = New System.Drawing.Point(49, 95)
        Me.ChkCardID.Name = "ChkCardID"
        Me.ChkCardID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCardID.Size = New System.Drawing.Size(153, 26)
        Me.ChkCardID.TabIndex = 6
        Me.ChkCardID.Text = "Card ID"
        Me.ChkCardID.UseVisualStyleBackColor = False
        '
        'ChkList2
        '
        Me.ChkList2.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList2.Location = New System.Drawing.Point(223, 62)
        Me.ChkList2.Name = "ChkList2"
        Me.ChkList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList2.Size = New System.Drawing.Size(138, 26)
        Me.ChkList2.TabIndex = 5
        Me.ChkList2.Text = "Custom List 2"
        Me.ChkList2.UseVisualStyleBackColor = False
        '
        'ChkList1
        '
        Me.ChkList1.BackColor = System.Drawing.SystemColors.Control
        Me.ChkList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkList1.Location = New System.Drawing.Point(223, 32)
        Me.ChkList1.Name = "ChkList1"
        Me.ChkList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkList1.Size = New System.Drawing.Size(138, 26)
        Me.ChkList1.TabIndex = 4
        Me.ChkList1.Text = "Custom List 1"
        Me.ChkList1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtSkip)
        Me.GroupBox1.Controls.Add(Me.ChkSurnameFirst)
        Me.GroupBox1.Controls.Add(Me.ChkOnePage)
        Me.GroupBox1.Controls.Add(Me.ChkFontBold)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtText)
        Me.GroupBox1.Controls.Add(Me.LblTxtHdg)
        Me.GroupBox1.Controls.Add(Me.TxtHdg)
        Me.GroupBox1.Controls.Add(Me.ChkText)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(41, 189)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(536, 178)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(46, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(90, 17)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Labels to Skip"
        '
        'TxtSkip
        '
        Me.TxtSkip.AcceptsReturn = True
        Me.TxtSkip.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSkip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSkip.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSkip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSkip.Location = New System.Drawing.Point(164, 137)
        Me.TxtSkip.MaxLength = 0
        Me.TxtSkip.Name = "TxtSkip"
        Me.TxtSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSkip.Size = New System.Drawing.Size(41, 21)
        Me.TxtSkip.TabIndex = 48
        '
        'ChkSurnameFirst
        '
        Me.ChkSurnameFirst.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSurnameFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSurnameFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSurnameFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSurnameFirst.Location = New System.Drawing.Point(49, 64)
        Me.ChkSurnameFirst.Name = "ChkSurnameFirst"
        Me.ChkSurnameFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSurnameFirst.Size = New System.Drawing.Size(153, 28)
        Me.ChkSurnameFirst.TabIndex = 47
        Me.ChkSurnameFirst.Text = "Print Surname First"
        Me.ChkSurnameFirst.UseVisualStyleBackColor = False
        '
        'ChkOnePage
        '
        Me.ChkOnePage.BackColor = System.Drawing.SystemColors.Control
        Me.ChkOnePage.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkOnePage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOnePage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkOnePage.Location = New System.Drawing.Point(49, 98)
        Me.ChkOnePage.Name = "ChkOnePage"
        Me.ChkOnePage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkOnePage.Size = New System.Drawing.Size(153, 26)
        Me.ChkOnePage.TabIndex = 46
        Me.ChkOnePage.Text = "Print One Page (Test)"
        Me.ChkOnePage.UseVisualStyleBackColor = False
        '
        'ChkFontBold
        '
        Me.ChkFontBold.BackColor = System.Drawing.SystemColors.Control
        Me.ChkFontBold.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFontBold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFontBold.Location = New System.Drawing.Point(49, 30)
        Me.ChkFontBold.Name = "ChkFontBold"
        Me.ChkFontBold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFontBold.Size = New System.Drawing.Size(139, 28)
        Me.ChkFontBold.TabIndex = 45
        Me.ChkFontBold.Text = "Use Bold Font"
        Me.ChkFontBold.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(240, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 17)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Text"
        '
        'TxtText
        '
        Me.TxtText.AcceptsReturn = True
        Me.TxtText.BackColor = System.Drawing.SystemColors.Window
        Me.TxtText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtText.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtText.Location = New System.Drawing.Point(329, 88)
        Me.TxtText.MaxLength = 0
        Me.TxtText.Name = "TxtText"
        Me.TxtText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtText.Size = New System.Drawing.Size(154, 21)
        Me.TxtText.TabIndex = 43
        '
        'LblTxtHdg
        '
        Me.LblTxtHdg.BackColor = System.Drawing.SystemColors.Control
        Me.LblTxtHdg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTxtHdg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTxtHdg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTxtHdg.Location = New System.Drawing.Point(240, 64)
        Me.LblTxtHdg.Name = "LblTxtHdg"
        Me.LblTxtHdg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTxtHdg.Size = New System.Drawing.Size(83, 17)
        Me.LblTxtHdg.TabIndex = 42
        Me.LblTxtHdg.Text = "Text Heading"
        '
        'TxtHdg
        '
        Me.TxtHdg.AcceptsReturn = True
        Me.TxtHdg.BackColor = System.Drawing.SystemColors.Window
        Me.TxtHdg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtHdg.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHdg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtHdg.Location = New System.Drawing.Point(329, 60)
        Me.TxtHdg.MaxLength = 0
        Me.TxtHdg.Name = "TxtHdg"
        Me.TxtHdg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtHdg.Size = New System.Drawing.Size(154, 21)
        Me.TxtHdg.TabIndex = 41
        '
        'ChkText
        '
        Me.ChkText.BackColor = System.Drawing.SystemColors.Control
        Me.ChkText.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkText.Location = New System.Drawing.Point(240, 30)
        Me.ChkText.Name = "ChkText"
        Me.ChkText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkText.Size = New System.Drawing.Size(89, 26)
        Me.ChkText.TabIndex = 40
        Me.ChkText.Text = "Print Text"
        Me.ChkText.UseVisualStyleBackColor = False
        '
        'FilterLBLFields
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(616, 476)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterLBLFields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Details"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkAddress As System.Windows.Forms.CheckBox
    Public WithEvents ChkList3 As System.Windows.Forms.CheckBox
    Public WithEvents ChkCardID As System.Windows.Forms.CheckBox
    Public WithEvents ChkList2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkList1 As System.Windows.Forms.CheckBox
    Public WithEvents ChkField3 As System.Windows.Forms.CheckBox
    Public WithEvents ChkField2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkField1 As System.Windows.Forms.CheckBox
    Public WithEvents ChkName As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkSurnameFirst As System.Windows.Forms.CheckBox
    Public WithEvents ChkOnePage As System.Windows.Forms.CheckBox
    Public WithEvents ChkFontBold As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TxtText As System.Windows.Forms.TextBox
    Public WithEvents LblTxtHdg As System.Windows.Forms.Label
    Public WithEvents TxtHdg As System.Windows.Forms.TextBox
    Public WithEvents ChkText As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtSkip As System.Windows.Forms.TextBox
End Class
