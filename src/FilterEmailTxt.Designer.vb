<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterEmailTxt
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TxtSubject As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtBody As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkAttach As System.Windows.Forms.CheckBox
    Public WithEvents TxtAttach As System.Windows.Forms.TextBox
    Public WithEvents CmdBrowse As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents ChkAll As System.Windows.Forms.CheckBox
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSubject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBody = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.ChkAttach = New System.Windows.Forms.CheckBox()
        Me.TxtAttach = New System.Windows.Forms.TextBox()
        Me.CmdBrowse = New System.Windows.Forms.Button()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Exit_Renamed = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.TxtSubject)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.TxtBody)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(24, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(456, 232)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Email"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Subject"
        '
        'TxtSubject
        '
        Me.TxtSubject.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSubject.Location = New System.Drawing.Point(96, 25)
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(344, 21)
        Me.TxtSubject.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 19)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Message"
        '
        'TxtBody
        '
        Me.TxtBody.AcceptsReturn = True
        Me.TxtBody.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBody.Location = New System.Drawing.Point(96, 57)
        Me.TxtBody.Multiline = True
        Me.TxtBody.Name = "TxtBody"
        Me.TxtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtBody.Size = New System.Drawing.Size(344, 160)
        Me.TxtBody.TabIndex = 1
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.ChkAttach)
        Me.Frame3.Controls.Add(Me.TxtAttach)
        Me.Frame3.Controls.Add(Me.CmdBrowse)
        Me.Frame3.Controls.Add(Me.ChkAll)
        Me.Frame3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(24, 256)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(456, 112)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        '
        'ChkAttach
        '
        Me.ChkAttach.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAttach.Location = New System.Drawing.Point(16, 16)
        Me.ChkAttach.Name = "ChkAttach"
        Me.ChkAttach.Size = New System.Drawing.Size(336, 23)
        Me.ChkAttach.TabIndex = 0
        Me.ChkAttach.Text = "Attach a file"
        '
        'TxtAttach
        '
        Me.TxtAttach.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAttach.Location = New System.Drawing.Point(16, 44)
        Me.TxtAttach.Name = "TxtAttach"
        Me.TxtAttach.Size = New System.Drawing.Size(336, 21)
        Me.TxtAttach.TabIndex = 1
        '
        'CmdBrowse
        '
        Me.CmdBrowse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBrowse.Location = New System.Drawing.Point(360, 42)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(80, 25)
        Me.CmdBrowse.TabIndex = 2
        Me.CmdBrowse.Text = "&Browse..."
        '
        'ChkAll
        '
        Me.ChkAll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAll.Location = New System.Drawing.Point(16, 78)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(424, 23)
        Me.ChkAll.TabIndex = 3
        Me.ChkAll.Text = "Send to all selected Members without asking for each"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Exit_Renamed)
        Me.Frame2.Location = New System.Drawing.Point(24, 376)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(456, 65)
        Me.Frame2.TabIndex = 2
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
        Me.Exit_Renamed.Location = New System.Drawing.Point(344, 24)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.Size = New System.Drawing.Size(80, 25)
        Me.Exit_Renamed.TabIndex = 2
        Me.Exit_Renamed.Text = "&OK"
        '
        'FilterEmailTxt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(504, 458)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterEmailTxt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Member Emails"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
