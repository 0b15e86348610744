<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterMCH1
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
    Public WithEvents ChkList1 As System.Windows.Forms.CheckBox
    Public WithEvents ChkList2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkList3 As System.Windows.Forms.CheckBox
    Public WithEvents ChkFld1 As System.Windows.Forms.CheckBox
    Public WithEvents ChkFld2 As System.Windows.Forms.CheckBox
    Public WithEvents ChkFld3 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkList1 = New System.Windows.Forms.CheckBox()
        Me.ChkList2 = New System.Windows.Forms.CheckBox()
        Me.ChkList3 = New System.Windows.Forms.CheckBox()
        Me.ChkFld1 = New System.Windows.Forms.CheckBox()
        Me.ChkFld2 = New System.Windows.Forms.CheckBox()
        Me.ChkFld3 = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.ChkList1)
        Me.Frame1.Controls.Add(Me.ChkList2)
        Me.Frame1.Controls.Add(Me.ChkList3)
        Me.Frame1.Controls.Add(Me.ChkFld1)
        Me.Frame1.Controls.Add(Me.ChkFld2)
        Me.Frame1.Controls.Add(Me.ChkFld3)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(24, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(336, 216)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Columns to include"
        '
        'ChkList1
        '
        Me.ChkList1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList1.Location = New System.Drawing.Point(24, 28)
        Me.ChkList1.Name = "ChkList1"
        Me.ChkList1.Size = New System.Drawing.Size(288, 23)
        Me.ChkList1.TabIndex = 0
        Me.ChkList1.Text = "ChkList1"
        '
        'ChkList2
        '
        Me.ChkList2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList2.Location = New System.Drawing.Point(24, 58)
        Me.ChkList2.Name = "ChkList2"
        Me.ChkList2.Size = New System.Drawing.Size(288, 23)
        Me.ChkList2.TabIndex = 1
        Me.ChkList2.Text = "ChkList2"
        '
        'ChkList3
        '
        Me.ChkList3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkList3.Location = New System.Drawing.Point(24, 88)
        Me.ChkList3.Name = "ChkList3"
        Me.ChkList3.Size = New System.Drawing.Size(288, 23)
        Me.ChkList3.TabIndex = 2
        Me.ChkList3.Text = "ChkList3"
        '
        'ChkFld1
        '
        Me.ChkFld1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFld1.Location = New System.Drawing.Point(24, 118)
        Me.ChkFld1.Name = "ChkFld1"
        Me.ChkFld1.Size = New System.Drawing.Size(288, 23)
        Me.ChkFld1.TabIndex = 3
        Me.ChkFld1.Text = "ChkFld1"
        '
        'ChkFld2
        '
        Me.ChkFld2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFld2.Location = New System.Drawing.Point(24, 148)
        Me.ChkFld2.Name = "ChkFld2"
        Me.ChkFld2.Size = New System.Drawing.Size(288, 23)
        Me.ChkFld2.TabIndex = 4
        Me.ChkFld2.Text = "ChkFld2"
        '
        'ChkFld3
        '
        Me.ChkFld3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFld3.Location = New System.Drawing.Point(24, 178)
        Me.ChkFld3.Name = "ChkFld3"
        Me.ChkFld3.Size = New System.Drawing.Size(288, 23)
        Me.ChkFld3.TabIndex = 5
        Me.ChkFld3.Text = "ChkFld3"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Location = New System.Drawing.Point(24, 243)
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
        'FilterMCH1
        '
        Me.AcceptButton = Me.Exit_Renamed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(384, 325)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterMCH1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Options"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
