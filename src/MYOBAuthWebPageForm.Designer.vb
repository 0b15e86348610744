<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MYOBAuthWebPageForm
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
        Me.objWeb = New Microsoft.Web.WebView2.WinForms.WebView2()
        CType(Me.objWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'objWeb
        '
        Me.objWeb.AllowExternalDrop = True
        Me.objWeb.CreationProperties = Nothing
        Me.objWeb.DefaultBackgroundColor = System.Drawing.Color.White
        Me.objWeb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objWeb.Location = New System.Drawing.Point(0, 0)
        Me.objWeb.Name = "objWeb"
        Me.objWeb.Size = New System.Drawing.Size(922, 579)
        Me.objWeb.TabIndex = 0
        Me.objWeb.ZoomFactor = 1.0R
        '
        'MYOBAuthWebPageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 579)
        Me.Controls.Add(Me.objWeb)
        Me.Name = "MYOBAuthWebPageForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MYOBAuthWebPageForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.objWeb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents objWeb As Microsoft.Web.WebView2.WinForms.WebView2
End Class
