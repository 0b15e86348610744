<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterCSL2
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
    Public WithEvents ChkHdgs As System.Windows.Forms.CheckBox
    Public WithEvents ChkColumns As System.Windows.Forms.CheckBox
    Public WithEvents ChkCardID As System.Windows.Forms.CheckBox
    Public WithEvents ChkPhone2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkPhone1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterCSL2))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Exit_Renamed = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.ChkSalutation = New System.Windows.Forms.CheckBox
		Me.ChkAddress = New System.Windows.Forms.CheckBox
		Me.ChkNewPage = New System.Windows.Forms.CheckBox
		Me.ChkHdgs = New System.Windows.Forms.CheckBox
		Me.ChkColumns = New System.Windows.Forms.CheckBox
		Me.ChkCardID = New System.Windows.Forms.CheckBox
		Me.ChkPhone2 = New System.Windows.Forms.CheckBox
		Me.ChkPhone1 = New System.Windows.Forms.CheckBox
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Command1)
		Me.Frame2.Controls.Add(Me.Exit_Renamed)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(48, 334)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(384, 65)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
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
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.ChkSalutation)
		Me.Frame1.Controls.Add(Me.ChkAddress)
		Me.Frame1.Controls.Add(Me.ChkNewPage)
		Me.Frame1.Controls.Add(Me.ChkHdgs)
		Me.Frame1.Controls.Add(Me.ChkColumns)
		Me.Frame1.Controls.Add(Me.ChkCardID)
		Me.Frame1.Controls.Add(Me.ChkPhone2)
		Me.Frame1.Controls.Add(Me.ChkPhone1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(48, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(384, 299)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Field Selection"
		Me.ChkSalutation.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSalutation.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSalutation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkSalutation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSalutation.Location = New System.Drawing.Point(104, 224)
		Me.ChkSalutation.Name = "ChkSalutation"
		Me.ChkSalutation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSalutation.Size = New System.Drawing.Size(233, 23)
		Me.ChkSalutation.TabIndex = 12
		Me.ChkSalutation.Text = "Separate Salutation"
		Me.ChkSalutation.UseVisualStyleBackColor = False
		Me.ChkAddress.BackColor = System.Drawing.SystemColors.Control
		Me.ChkAddress.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkAddress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkAddress.Location = New System.Drawing.Point(104, 34)
		Me.ChkAddress.Name = "ChkAddress"
		Me.ChkAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkAddress.Size = New System.Drawing.Size(153, 26)
		Me.ChkAddress.TabIndex = 11
		Me.ChkAddress.Text = "Print Address"
		Me.ChkAddress.UseVisualStyleBackColor = False
		Me.ChkNewPage.BackColor = System.Drawing.SystemColors.Control
		Me.ChkNewPage.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkNewPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkNewPage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkNewPage.Location = New System.Drawing.Point(104, 161)
		Me.ChkNewPage.Name = "ChkNewPage"
		Me.ChkNewPage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkNewPage.Size = New System.Drawing.Size(241, 26)
		Me.ChkNewPage.TabIndex = 10
		Me.ChkNewPage.Text = "Print new page for each Group"
		Me.ChkNewPage.UseVisualStyleBackColor = False
		Me.ChkHdgs.BackColor = System.Drawing.SystemColors.Control
		Me.ChkHdgs.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkHdgs.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkHdgs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkHdgs.Location = New System.Drawing.Point(104, 256)
		Me.ChkHdgs.Name = "ChkHdgs"
		Me.ChkHdgs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkHdgs.Size = New System.Drawing.Size(233, 23)
		Me.ChkHdgs.TabIndex = 9
		Me.ChkHdgs.Text = "Suppress page headings"
		Me.ChkHdgs.UseVisualStyleBackColor = False
		Me.ChkColumns.BackColor = System.Drawing.SystemColors.Control
		Me.ChkColumns.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkColumns.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkColumns.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkColumns.Location = New System.Drawing.Point(104, 192)
		Me.ChkColumns.Name = "ChkColumns"
		Me.ChkColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkColumns.Size = New System.Drawing.Size(257, 26)
		Me.ChkColumns.TabIndex = 7
		Me.ChkColumns.Text = "Use columns for the address"
		Me.ChkColumns.UseVisualStyleBackColor = False
		Me.ChkCardID.BackColor = System.Drawing.SystemColors.Control
		Me.ChkCardID.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkCardID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkCardID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkCardID.Location = New System.Drawing.Point(104, 66)
		Me.ChkCardID.Name = "ChkCardID"
		Me.ChkCardID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkCardID.Size = New System.Drawing.Size(153, 26)
		Me.ChkCardID.TabIndex = 6
		Me.ChkCardID.Text = "Print Card ID"
		Me.ChkCardID.UseVisualStyleBackColor = False
		Me.ChkPhone2.BackColor = System.Drawing.SystemColors.Control
		Me.ChkPhone2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkPhone2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkPhone2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkPhone2.Location = New System.Drawing.Point(104, 128)
		Me.ChkPhone2.Name = "ChkPhone2"
		Me.ChkPhone2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkPhone2.Size = New System.Drawing.Size(241, 26)
		Me.ChkPhone2.TabIndex = 5
		Me.ChkPhone2.Text = "Print Phone 2"
		Me.ChkPhone2.UseVisualStyleBackColor = False
		Me.ChkPhone1.BackColor = System.Drawing.SystemColors.Control
		Me.ChkPhone1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkPhone1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkPhone1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkPhone1.Location = New System.Drawing.Point(104, 98)
		Me.ChkPhone1.Name = "ChkPhone1"
		Me.ChkPhone1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkPhone1.Size = New System.Drawing.Size(217, 26)
		Me.ChkPhone1.TabIndex = 4
		Me.ChkPhone1.Text = "Print Phone 1"
		Me.ChkPhone1.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.Exit_Renamed
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(477, 438)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FilterCSL2"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Report Options"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
    Public WithEvents ChkAddress As System.Windows.Forms.CheckBox
    Public WithEvents ChkSalutation As System.Windows.Forms.CheckBox
#End Region
End Class
